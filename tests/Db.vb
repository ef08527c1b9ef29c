Imports System.Data.OracleClient
Imports System.IO

''' <summary>Reloads the shipped schema and seed, and reads the database behind the program.</summary>
Public Module Db
    ''' <summary>The checkout's root, found upward from the test assembly.</summary>
    Public ReadOnly Root As String = FindRoot()

    Private Function FindRoot() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(dir, "stubs", "start-db.sh"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return dir
    End Function

    Public Sub Reset()
        Dim info As New ProcessStartInfo("bash", """" & Path.Combine(Root, "stubs", "start-db.sh") & """ reset") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(info)
            p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    ''' <summary>The rows a query returns, read on a connection of its own.</summary>
    Public Function Rows(ByVal sql As String) As DataTable
        Using cnn As New OracleConnection(g_strPCPACK_ConStr)
            cnn.Open()
            Dim ds As New DataSet
            Dim da As New OracleDataAdapter(sql, cnn)
            da.Fill(ds, "T")
            Return ds.Tables(0)
        End Using
    End Function

    Public Function Scalar(ByVal sql As String) As Object
        Return Rows(sql).Rows(0)(0)
    End Function
End Module
