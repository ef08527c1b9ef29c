Imports System.Data.OracleClient
''' <summary>
''' Imports projects from the first sheet of an Excel workbook: its first row names PROJECTS
''' columns, and every further non-empty row becomes a new project with the next project_id.
''' </summary>
Public Class frmImportProject
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If ofd.ShowDialog(Me) = DialogResult.OK Then txtFileName.Text = ofd.FileName
    End Sub

    ''' <summary>
    ''' The whole sheet is read into memory and Excel is quit before the database is touched.
    ''' Headers are then checked against PROJECTS, one INSERT text is built for every row, and all
    ''' rows are written in a single transaction.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Dim header As New List(Of String)
        Dim rows As New List(Of Object())

        '---Read the first sheet---
        Dim excelApp = CreateObject("Excel.Application")
        Try
            ' The Finally block quits Excel whether reading succeeds or fails, including after the
            ' Exit Sub in the Catch.
            Dim wb = excelApp.Workbooks.Open(txtFileName.Text.Trim)
            Dim ws = wb.Worksheets(1)
            Dim nRows As Integer = ws.UsedRange.Rows.Count
            Dim nCols As Integer = ws.UsedRange.Columns.Count
            For c As Integer = 1 To nCols
                ' Concatenating with "" turns an empty cell's Nothing into "". Trimming and
                ' upper-casing make " project_name " the header "PROJECT_NAME".
                header.Add(("" & ws.Cells(1, c).Value).Trim.ToUpper)
            Next
            For r As Integer = 2 To nRows
                ' values is zero-based, so cell column c is stored at values(c - 1). With 3
                ' columns its indices are 0 to 2.
                Dim values(nCols - 1) As Object
                Dim isEmpty As Boolean = True
                For c As Integer = 1 To nCols
                    values(c - 1) = ws.Cells(r, c).Value
                    ' A row is dropped only when every cell is empty or blank; one filled cell
                    ' keeps it.
                    If ("" & values(c - 1)).Trim <> "" Then isEmpty = False
                Next
                If Not isEmpty Then rows.Add(values)
            Next
            wb.Close(False)
        Catch ex As Exception
            MsgBox("This file can't be read!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "PC-PACK-CES")
            Exit Sub
        Finally
            excelApp.Quit()
        End Try

        '---Check information---
        Dim columns As DataColumnCollection = GetOracleDataset("SELECT * FROM projects WHERE 1 = 0", cnnPCPACK).Tables(0).Columns
        ' The query returns no rows but still carries the table's columns. Each header not among
        ' them is listed in brackets, so an empty header cell shows as "[]".
        Dim unknown As String = String.Join(", ", header.Where(Function(h) Not columns.Contains(h)).Select(Function(h) "[" & h & "]"))
        If unknown <> "" Then
            MsgBox("These columns are not columns of PROJECTS: " & unknown & vbCrLf & "No project has been imported!", MsgBoxStyle.Critical, "PC-PACK-CES")
            Exit Sub
        End If
        ' This check comes after the column check, so a wrong header is reported even when the
        ' file holds no projects.
        If rows.Count = 0 Then
            MsgBox("There is no project in this file!", MsgBoxStyle.Exclamation, "PC-PACK-CES")
            Exit Sub
        End If

        ' A PROJECT_ID column is left out: each project takes the next id.
        Dim names As New List(Of String)
        Dim index As New List(Of Integer)
        For c As Integer = 0 To header.Count - 1
            ' index keeps each column's place in the file. For a header {PROJECT_ID, NAME, DESC},
            ' names becomes {NAME, DESC} and index becomes {1, 2}, so the file's PROJECT_ID values
            ' are never used.
            If header(c) <> "PROJECT_ID" Then
                names.Add(header(c))
                index.Add(c)
            End If
        Next
        ' Header text goes straight into the SQL, which is why it was matched against PROJECTS
        ' columns first. For the example above this gives "INSERT INTO projects (project_id, NAME,
        ' DESC) VALUES (:project_id, :NAME, :DESC)".
        Dim sql As String = "INSERT INTO projects (project_id" & String.Concat(names.Select(Function(n) ", " & n)) & _
            ") VALUES (:project_id" & String.Concat(names.Select(Function(n) ", :" & n)) & ")"

        '---Update data in database: all rows or none---
        Dim tr As OracleTransaction = cnnPCPACK.BeginTransaction()
        Try
            For Each values As Object() In rows
                Dim cmd As New OracleCommand(sql, cnnPCPACK)
                cmd.Transaction = tr
                ' The number is asked for again for every row, after the previous row's insert
                ' inside the same transaction.
                cmd.Parameters.AddWithValue("project_id", GetNoOfProject() + 1)
                For i As Integer = 0 To names.Count - 1
                    ' An empty cell's Nothing is sent as DBNull. Other values go to the database
                    ' as Excel returned them.
                    cmd.Parameters.AddWithValue(names(i), If(values(index(i)), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            Next
            tr.Commit()
        Catch ex As Exception
            ' Rolling back undoes rows already inserted, so a failure on the third row also leaves
            ' the first two out.
            tr.Rollback()
            MsgBox("No project has been imported!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "PC-PACK-CES")
            Exit Sub
        End Try
        ' The count is of the non-empty rows read from the sheet.
        MsgBox(rows.Count & " project(s) have been imported!", MsgBoxStyle.Information, "PC-PACK-CES")
    End Sub

    Private Sub frmImportProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.AcceptButton = cmdImport
        Me.CancelButton = cmdClose
        Me.Text = GetMenuName(Me.Name)
    End Sub
End Class
