' Shared state and helpers for the application: module-level Oracle connections, connection
' strings, a shared SQL buffer, user and session fields, and standalone utilities. NumberInWord
' spells a rounded amount in Vietnamese words for money text. testvin and decodevin compute the
' vehicle identification number check digit, and FNoIsValid turns that result into a Boolean.
' GetF_HEADER and GetF_NO cut fixed character positions out of a string, while GetMenuName and
' MenuIsPermitted query tables c008 and c009 through cnnPCPACK, which must already be open. Most
' functions catch exceptions, show them with MsgBox and return a default value instead of
' rethrowing.
Imports System.Data.OracleClient
Imports System.IO
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

''' <summary>
''' Members of a Module are shared, so every form reads and writes the one copy of each field below.
''' </summary>
Module modCOMMON
    ''' <summary>
    ''' Nothing in this module opens these connections, and the query helpers use cnnPCPACK
    ''' directly, so it must be open before GetMenuName or MenuIsPermitted runs.
    ''' </summary>
    Public cnnPCPACKF As OracleConnection
    Public cnnPCPACK As OracleConnection
    Public cnnPCPACKP As OracleConnection
    Public cnnDCS As OracleConnection
    Public cnnPCPACKF4_BOM As OracleConnection
    Public cnnPCPACKF4_PRD As OracleConnection
    ''' <summary>
    ''' Scratch SQL buffer used across the program; GetMenuName and MenuIsPermitted overwrite it on
    ''' every call, so earlier text in it is not kept.
    ''' </summary>
    Public strSQL As String
    Public strSQL1 As String
    Public strUserName As String
    Public strUserFullName As String
    Public strWksName As String
    Public m_strSYSTEM As String = "" 'System environment
    ''' <summary>
    ''' Title for every caught-exception MsgBox here, while strMsgBox_Title titles the access-denied
    ''' message.
    ''' </summary>
    Public strMsgBox_ErrorMsg As String = "System error..."
    Public strMsgBox_Title As String = "PC-PACK-CES"
    ''' <summary>
    ''' Connection strings come in pairs: each one has a _TEST twin that differs only in its Data
    ''' Source.
    ''' </summary>
    Public g_strPCPACK_ConStr As String = "Data Source=PCPACK;" _
                                                                & "User ID=PCPACK;" _
                                                                & "Password=<password>"
    Public g_strPCPACK_TEST_ConStr As String = "Data Source=PC-PACK-TEST;" _
                                                                & "User ID=PCPACK;" _
                                                                & "Password=<password>"
    Public g_strPCPACKP_ConStr As String = "Data Source=4WPC-PACK-SWP;" _
                                                                  & "User ID=LORNEREN;" _
                                                                  & "Password=<password>"
    Public g_strPCPACKP_TEST_ConStr As String = "Data Source=4WPC-PACK-SWP-TEST;" _
                                                                  & "User ID=LORNEREN;" _
                                                                  & "Password=<password>"

    Public g_strPCPACKF_ConStr As String = "Data Source=PC-PACK-F;" _
                                        & "User ID=LORNEREN;" _
                                        & "Password=<password>"
    Public g_strPCPACKF_TEST_ConStr As String = "Data Source=PC-PACK-F-TEST;" _
                                        & "User ID=LORNEREN;" _
                                        & "Password=<password>"

    'PC-PACK F4
    Public g_strPCPACKF4_BOM_ConStr As String = "Data Source=4WPCPACKF;" _
                                & "User ID=LORNEREN;" _
                                & "Password=<password>"
    Public g_strPCPACKF4_BOM_TEST_ConStr = "Data Source=4WPCPACKF-TEST;" _
                                          & "User ID=LORNEREN;" _
                                          & "Password=<password>"
    Public g_strPCPACKF4_PRD_ConStr As String = "Data Source=4WPCPACKF;" _
                                    & "User ID=LORNEREN;" _
                                    & "Password=<password>"
    Public g_strPCPACKF4_PRD_TEST_ConStr As String = "Data Source=4WPCPACKF-TEST;" _
                                    & "User ID=LORNEREN;" _
                                    & "Password=<password>"
    Public g_strDCS_ConStr As String = "Data Source=DCS;" _
                                                                  & "User ID=DOSSADMIN;" _
                                                                  & "Password=<password>"
    Public g_strDCS_TEST_ConStr As String = "Data Source=DCS-TEST;" _
                                                                  & "User ID=DOSSADMIN;" _
                                                                  & "Password=<password>"

    Public g_strPCPACK_VERSION As String = "0.0.0.0"
    Public g_intDefaultTaxRateForWarrantyClaimInvoice As Integer = 10

    Public m_IsLogin As Boolean = False
    Public m_IsReLogin As Boolean = False
    Public m_IsEditMode As Boolean = False
    ''' <summary>
    ''' Splits the rounded amount into three-digit groups from the right, spells each group, then
    ''' joins the groups from high to low with their scale words.
    ''' </summary>
    Public Function NumberInWord(ByVal number As Double) As String
        Dim Ones As String() = New String(9) {"", "MỘT", "HAI", "BA", "BỐN", "NĂM", "SÁU", "BẢY", "TÁM", "CHÍN"}
        Dim Teens As String() = New String(9) {"MƯỜI", "MƯỜI MỘT", "MƯỜI HAI", "MƯỜI BA", "MƯỜI BỐN", "MƯỜI LĂM", "MƯỜI SÁU", "MƯỜI BẢY", "MƯỜI TÁM", "MƯỜI CHÍN"}
        Dim Tens As String() = New String(9) {"", "", "HAI MƯƠI", "BA MƯƠI", "BỐN MƯƠI", "NĂM MƯƠI", "SÁU MƯƠI", "BẢY MƯƠI", "TÁM MƯƠI", "CHÍN MƯƠI"}
        Dim Thousands As String() = New String(4) {"", "NGHÌN", "TRIỆU", "TỶ", "NGHÌN"}
        Dim d, i, j, k As Integer
        ' Snum holds a group's digits in reverse order, units at index 0, and Tnum their words;
        ' both are reset after each group, so a short leading group does not inherit digits from
        ' the previous one.
        Dim Snum As String() = New String(2) {"0", "0", "0"}
        Dim Tnum As String() = New String(2) {"", "", ""}
        ' gn keeps one phrase per group, index 0 being the lowest group.
        Dim gn As String() = New String(5) {"", "", "", "", "", ""}
        Dim res, str, ss As String
        res = ""
        Try
            ' Math.Round with no mode rounds halves to the even integer, so 2.5 becomes 2 and 3.5
            ' becomes 4.
            number = Math.Round(number, 0)
            str = number.ToString()
            i = Len(str)
            ' j is the number of groups: for 21500, i = 5, and 5 Mod 3 = 2, so j = 1 + 1 = 2.
            If (i Mod 3 <> 0) Then
                j = ((i - (i Mod 3)) / 3 + 1)
            Else
                j = ((i - (i Mod 3)) / 3)
            End If
            For k = 1 To j
                ' Every group but the last is cut three characters at a time from the right; the
                ' last, leftmost group keeps whatever remains. For 21500, k = 1 gives "500" and k
                ' = 2 gives "21".
                If (k < j) Then
                    ss = Mid(str, i - 3 * k + 1, 3)
                Else
                    ss = Left(str, i - 3 * (k - 1))
                End If
                For d = 0 To Len(ss) - 1
                    Snum(d) = Mid(ss, Len(ss) - (d), 1)
                    Tnum(d) = Ones(CInt(Snum(d)))
                Next
                ' A tens digit of 1 uses the Teens word, which already names the units, so the
                ' unit word is cleared.
                If (Snum(1) = 1) Then
                    Tnum(0) = ""
                    Tnum(1) = Teens(CInt(Snum(0)))
                Else
                    Tnum(0) = Ones(CInt(Snum(0)))
                    Tnum(1) = Tens(CInt(Snum(1)))
                End If
                ' After a tens word of twenty or more, units 5 and 1 take the alternative
                ' spellings set here; for 21 the group becomes the tens word for two followed by
                ' the alternative one.
                If (Snum(0) = 5 And Snum(1) <> 0 And Snum(1) <> 1) Then
                    Tnum(0) = "LĂM"
                End If
                If (Snum(0) = 1 And Snum(1) <> 0 And Snum(1) <> 1) Then
                    Tnum(0) = "MỐT"
                End If
                ' With a hundreds digit, a teen is appended without its unit word, and a zero tens
                ' digit puts the connector word between the hundreds and a nonzero unit.
                If (Snum(2) <> 0) Then
                    gn(k - 1) = Tnum(2) & " TRĂM"
                    If (Snum(1) <> 0) Then
                        gn(k - 1) = gn(k - 1) & " " & Tnum(1)
                        If (Snum(0) <> 0) Then
                            If (Snum(1) <> 1) Then gn(k - 1) = gn(k - 1) & " " & Tnum(0)
                        End If
                    Else
                        If (Snum(0) <> 0) Then gn(k - 1) = gn(k - 1) & " LẺ " & Tnum(0)
                    End If
                Else
                    If (Snum(1) <> 0) Then
                        If (Snum(1) = 1) Then
                            gn(k - 1) = Tnum(1)
                        Else
                            gn(k - 1) = Tnum(1) & " " & Tnum(0)
                        End If
                    Else
                        gn(k - 1) = Tnum(0)
                    End If
                End If
                ' Resetting here matters for the leftmost group: in 21500 the "21" group must see
                ' a hundreds digit of "0", not the 5 from "500".
                For d = 0 To 2
                    Snum(d) = "0"
                    Tnum(d) = ""
                Next
            Next
            ' Groups are joined from highest to lowest with their Thousands scale word; an
            ' all-zero group such as the middle one in 1000500 yields an empty phrase and is
            ' skipped with its scale word.
            For k = j To 1 Step -1
                If (gn(k - 1) <> "") Then
                    res = res & gn(k - 1) & " " & Thousands(k - 1) & " "
                End If
            Next
            ' After the suffix is added, only the first character stays upper case, so 21500 ends
            ' as "Hai mươi mốt nghìn năm trăm đồng chẵn.".
            res = res.Trim() & " đồng chẵn."
            res = res.Substring(0, 1).ToUpper() & res.Substring(1, res.Length() - 1).ToLower()
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return (res)
    End Function

    ''' <summary>
    ''' Only the exact result "Valid" from testvin passes; an exception is shown and counted as not
    ''' valid.
    ''' </summary>
    Public Function FNoIsValid(ByVal v_frm As String) As Boolean
        FNoIsValid = True
        Try
            If testvin(v_frm) = "Valid" Then
                FNoIsValid = True
            Else
                FNoIsValid = False
            End If
        Catch ex As Exception
            FNoIsValid = False
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Checks the string against its position-9 check digit using the mod-11 weighted-sum scheme
    ''' for vehicle identification numbers.
    ''' </summary>
    Public Function testvin(ByVal vin As String) As String
        Dim a, b, c, d, e, f, g, h, i, j, k, l, m, n, p, q, r, s As Long
        ' Position 9 must be a digit or X, which stands for 10; anything else, including a string
        ' shorter than nine characters, returns "invalid" at once.
        If IsNumeric(Mid$(vin, 9, 1)) Then
            q = Mid$(vin, 9, 1)
        Else
            If Mid$(vin, 9, 1) = "X" Then
                q = 10
            Else
                Return "invalid"
            End If
        End If
        ' Other positions are converted by decodevin; positions past the end of a short string
        ' yield an empty string and so count as 0.
        a = decodevin(Mid$(vin, 1, 1))
        j = decodevin(Mid$(vin, 2, 1))
        k = decodevin(Mid$(vin, 3, 1))
        l = decodevin(Mid$(vin, 4, 1))
        m = decodevin(Mid$(vin, 5, 1))
        n = decodevin(Mid$(vin, 6, 1))
        p = decodevin(Mid$(vin, 7, 1))
        s = decodevin(Mid$(vin, 8, 1))
        b = decodevin(Mid$(vin, 10, 1))
        c = decodevin(Mid$(vin, 11, 1))
        d = decodevin(Mid$(vin, 12, 1))
        e = decodevin(Mid$(vin, 13, 1))
        f = decodevin(Mid$(vin, 14, 1))
        g = decodevin(Mid$(vin, 15, 1))
        h = decodevin(Mid$(vin, 16, 1))
        i = decodevin(Mid$(vin, 17, 1))
        ' Weights are 8 down to 2 for positions 1–7, 10 for position 8 and 9 down to 2 for
        ' positions 10–17, with position 9 left out. Seventeen 1s sum to 89, and 89 Mod 11 = 1
        ' equals the check digit 1, so that string returns "Valid".
        r = ((a * 8) + (j * 7) + (k * 6) + (l * 5) + (m * 4) + (n * 3) + (p * 2) + (s * 10) + (b * 9) + (c * 8) + (d * 7) + (e * 6) + (f * 5) + (g * 4) + (h * 3) + (i * 2)) Mod 11
        ' A mismatch returns the input itself rather than a fixed word, so callers can rely only
        ' on the test for "Valid".
        If r = q Then
            Return "Valid"
        Else
            Return vin
        End If
    End Function

    ''' <summary>
    ''' Digits keep their own value; letters go through the Select table, and any character it does
    ''' not list (I, O, Q, lower case, empty) leaves decode at its default of 0.
    ''' </summary>
    Public Function decodevin(ByVal pnum As String) As Integer
        Dim decode As Integer
        Dim c1 As String
        If IsNumeric(pnum) Then
            decode = CInt(pnum)
        Else
            c1 = pnum
            Select Case c1
                Case "A"
                    decode = 1
                Case "B"
                    decode = 2
                Case "C"
                    decode = 3
                Case "D"
                    decode = 4
                Case "E"
                    decode = 5
                Case "F"
                    decode = 6
                Case "G"
                    decode = 7
                Case "H"
                    decode = 8
                Case "J"
                    decode = 1
                Case "K"
                    decode = 2
                Case "L"
                    decode = 3
                Case "M"
                    decode = 4
                Case "N"
                    decode = 5
                Case "P"
                    decode = 7
                Case "R"
                    decode = 9
                Case "S"
                    decode = 2
                Case "T"
                    decode = 3
                Case "U"
                    decode = 4
                Case "V"
                    decode = 5
                Case "W"
                    decode = 6
                Case "X"
                    decode = 7
                Case "Y"
                    decode = 8
                Case "Z"
                    decode = 9
            End Select
        End If
        Return decode
    End Function

    ''' <summary>
    ''' Keeps characters 0–7, puts a space where index 8 was, then adds characters 9–10:
    ''' "ABCDEFGH-12000123" gives "ABCDEFGH 12". Input shorter than 11 characters throws inside the
    ''' Try, and the result stays "".
    ''' </summary>
    Public Function GetF_HEADER(ByVal fno As String) As String
        GetF_HEADER = ""
        Try
            GetF_HEADER = fno.Substring(0, 8) & " " & fno.Substring(9, 2)
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Parses the six characters at indexes 11–16 as an integer, so "ABCDEFGH-12000123" gives 123;
    ''' a shorter or non-numeric input is reported and returns 0.
    ''' </summary>
    Public Function GetF_NO(ByVal fno As String) As Integer
        GetF_NO = 0
        Try
            GetF_NO = CInt(fno.Substring(11, 6))
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the display name of a menu ID in c008 with a bound parameter.
    ''' </summary>
    Public Function GetMenuName(ByVal strMenuID As String) As String
        Dim drOrd As OracleCommand
        Dim drTemp As OracleDataReader
        GetMenuName = ""
        Try
            strSQL = "SELECT menu_name FROM c008 WHERE menu_id=:menu_id"
            drOrd = New OracleCommand(strSQL, cnnPCPACK)
            drOrd.Parameters.AddWithValue("menu_id", If(strMenuID, ""))
            drTemp = drOrd.ExecuteReader
            ' Only the first row is read; when no row matches, the menu ID itself is returned as
            ' the name.
            If drTemp.HasRows = True Then
                drTemp.Read()
                GetMenuName = drTemp("MENU_NAME")
            Else
                GetMenuName = strMenuID
            End If
            drTemp.Close()
        Catch ex As Exception
            If Not IsNothing(drTemp) Then drTemp.Close()
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        drOrd = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Grants access only when the user has a row in c009 for this swp_code and menu whose joined
    ''' c008 menu is active.
    ''' </summary>
    Public Function MenuIsPermitted(ByVal v_uname As String, ByVal swp_code As String, ByVal v_menu_id As String) As Boolean
        Dim cmdOraTemp As OracleDataReader
        Dim cmdOra As OracleCommand

        MenuIsPermitted = False
        cmdOraTemp = Nothing
        Try
            ' The selected 'X' is never read; only HasRows decides the result.
            strSQL = "SELECT 'X' FROM c009 t1, c008 t2 " & _
                      "WHERE t1.menu_id = t2.menu_id AND t1.uname=:uname " & _
                      "AND t1.swp_code=:swp_code AND t1.menu_id=:menu_id " & _
                      "AND t2.actflg = 'A'"
            cmdOra = New OracleCommand(strSQL, cnnPCPACK)
            ' Nothing arguments are bound as empty strings rather than left unbound.
            cmdOra.Parameters.AddWithValue("uname", If(v_uname, ""))
            cmdOra.Parameters.AddWithValue("swp_code", If(swp_code, ""))
            cmdOra.Parameters.AddWithValue("menu_id", If(v_menu_id, ""))
            cmdOraTemp = cmdOra.ExecuteReader()
            If cmdOraTemp.HasRows Then
                MenuIsPermitted = True
            Else
                MenuIsPermitted = False
            End If
            cmdOraTemp.Close()
            ' A denial shows its own message naming the user and menu, so callers need not report
            ' it again.
            If MenuIsPermitted = False Then
                MsgBox("Access is not valid..." & vbCrLf & "User name [" & v_uname & "]" & vbCrLf & "Function name [" & v_menu_id & "]", MsgBoxStyle.Critical, strMsgBox_Title)
            End If
        Catch ex As Exception
            ' A query error also denies access.
            MenuIsPermitted = False
            If Not (cmdOraTemp Is Nothing) Then
                cmdOraTemp.Close()
            End If
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdOraTemp = Nothing
    End Function

    ''' <summary>
    ''' Runs the SQL text as given on the supplied connection, which must be open, and returns the
    ''' open reader for the caller to read and close. On failure the error is shown and Nothing is
    ''' returned, so callers must check for Nothing.
    ''' </summary>
    Public Function GetOracleDataReader(ByVal v_strsql As String, ByVal v_connection As OracleConnection) As OracleDataReader
        GetOracleDataReader = Nothing
        Try
            Dim drOrd As OracleCommand = New OracleCommand(v_strsql, v_connection)
            GetOracleDataReader = drOrd.ExecuteReader()
            drOrd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
    ''' <summary>Purpose:  Export dataset records to Excel.</summary>
    ''' <param name="ds">DataSet of data to be stored to Excel</param>
    ''' <param name="strFileName">String absolute path and file name
    ''' to store resulting Excel file.</param>
    Public Sub Export2ExcelFromDataset(ByVal ds As DataSet, ByVal strFileName As String)

        ' check if no table exist, just exit routine
        ' this could be replaced with a message to the user notifying no 
        ' tables were found
        Try
            ' An empty DataSet or an empty first table ends the export before Excel starts; only
            ' Tables(0) is ever written.
            If ds.Tables.Count <= 0 OrElse ds.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' create instance of Excel
        Dim dtStart As Date = Now
        ' Excel is reached through late-bound COM, so every member call below resolves at run
        ' time. dtStart, taken just before this call, is the earliest start time of the Excel
        ' processes ended at the end of the routine.
        Dim excelApp = CreateObject("Excel.Application")

        'If object is nothing, then display message and exit
        If excelApp Is Nothing Then
            MsgBox("It appears that Excel is not installed on this machine. " _
                   & "This operation requires MS Excel to be installed on this machine.", _
                   MsgBoxStyle.Critical)
        Else
            Try
                With excelApp
                    'Tell excel to start a new workbook
                    .SheetsInNewWorkbook = 1
                    .Workbooks.Add()
                    ' Tell excel to use the cells from the first worksheet
                    .Worksheets(1).Select()
                    ' In this header loop rows counts columns: header names go across row 1 from
                    ' column 1, and the whole row is made bold.
                    Dim rows As Integer = 1

                    ' create column header names
                    For clmn = 0 To ds.Tables(0).Columns.Count - 1
                        ' it does this in the first row
                        .cells(1, rows).value = ds.Tables(0).Columns(clmn).ColumnName
                        ' make the cells with column header names bold
                        .cells(1, rows).EntireRow.Font.Bold = True
                        ' then increment the value so it writes to the next cell in the row
                        rows = rows + 1
                    Next

                    ' here we loop through the dataset and set the data occupy the next row
                    rows = 2
                    ' Data is written column by column: filds is the Excel column, and rows
                    ' restarts at 2 for each, so DataTable cell (r, c) lands in worksheet cell (r
                    ' + 2, c + 1).
                    Dim filds As Integer = 1
                    For clmn = 0 To ds.Tables(0).Columns.Count - 1
                        rows = 2
                        For rwNdx = 0 To ds.Tables(0).Rows.Count - 1
                            ' Every value is a separate COM call, so run time grows with rows
                            ' times columns.
                            .Cells(rows, filds).Value = ds.Tables(0).Rows(rwNdx).ItemArray(clmn)
                            rows = rows + 1
                        Next
                        filds = filds + 1

                    Next

                    ' save the worksheet to the file's physical path
                    .ActiveCell.Worksheet.SaveAs(strFileName)

                End With
                ' clean up instance of application object
                excelApp.Quit()
                ' The COM reference is released after Quit; the success message appears only when
                ' the save did not throw.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp)
                excelApp = Nothing
                MsgBox("Dữ liệu đã được xuất ra file '" + strFileName + "'", MsgBoxStyle.Information)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' clean up Excel.exe processes that are still left  
            Dim myProcesses() As Process
            Dim myProcess As Process

            ' Ends only the EXCEL processes started since this routine created its own instance.
            myProcesses = Process.GetProcessesByName("EXCEL")
            ' This cleanup runs even after an error inside the Try. Matching is by process name
            ' and start time only, so every EXCEL process started at or after dtStart is ended,
            ' whichever program launched it.
            For Each myProcess In myProcesses
                If myProcess.StartTime >= dtStart Then myProcess.Kill()
            Next
        End If

    End Sub


End Module
