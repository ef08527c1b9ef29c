Imports System.IO
Imports System.Text
Imports System.Data.OleDb

Partial Module modPC_PACK

#Region " DECLARE VARIABLES "

#End Region

#Region " IMPORT DATA "

    ''' <summary>
    ''' Replaces the contents of v_tablename with the rows of a comma-separated file. Every
    ''' statement is built first and then passed as one list to ExeOracleTransaction, so a bad line
    ''' stops the import before anything reaches the database. Returns whatever ExeOracleTransaction
    ''' returns, the missing-file message when the file is absent, or "-1" after a line error or any
    ''' other error.
    ''' </summary>
    Function ImportCSV(ByVal v_filename As String, _
                       ByVal v_tablename As String, _
                       ByVal v_fieldlist As String) As String
        Dim v_msg As String = ""
        Dim v_numOfCols As Integer = 0
        Dim v_row As String
        Dim v_linenum As Integer = 0
        ' Holds the statements in execution order: the DELETE at index 0, then one INSERT for each
        ' non-blank line, in file order.
        Dim v_arrInsertSql As New ArrayList
        Try
            Dim fi As New System.IO.FileInfo(v_filename.Trim)

            If Not fi.Exists Then
                v_msg = "Không tìm thấy file cần import."
                MsgBox(v_msg, MsgBoxStyle.Critical, strMsgBox_Title)
                Return v_msg
            Else
                fi = Nothing
            End If

            'Count number of fields twill be import
            v_numOfCols = v_fieldlist.Split(",").Length

            'Arrange Insert
            strSQL = "DELETE " + v_tablename + ""
            ' The DELETE has no WHERE clause, so the table is emptied and the import replaces its
            ' rows rather than adding to them. The text is copied into the list here, before
            ' strSQL is reused for each INSERT.
            v_arrInsertSql.Add(strSQL)

            Using r_line As StreamReader = New StreamReader(v_filename.Trim)
                Do
                    ' Counts every line read, blank ones included, so the number in the error
                    ' message matches the line's position in the file.
                    v_linenum += 1
                    strSQL = ""

                    v_row = r_line.ReadLine

                    ' Blank and whitespace-only lines are skipped. A Nothing row marks the end of
                    ' the file and ends the loop below.
                    If Not v_row Is Nothing AndAlso v_row.Trim.Length > 0 Then
                        Try 'Catch bad record data error
                            strSQL = "INSERT INTO " + v_tablename + " (" + v_fieldlist + ") VALUES("

                            ' Only the first v_numOfCols values of the line are used. Extra values
                            ' are ignored, and too few make GetValue throw, which the inner Catch
                            ' reports. The line is split on every comma, with no quote handling.
                            For i As Integer = 0 To v_numOfCols - 1
                                ' Every value is written as a quoted text literal with its single
                                ' quotes doubled. Example: fields "c1,c2" and the line A,O'B give
                                ' VALUES('A','O''B', with a trailing comma.
                                strSQL = strSQL + "'" & Replace(v_row.Split(",").GetValue(i), "'", "''") & "',"
                            Next

                            ' Replaces that last comma with a closing bracket, so the example ends
                            ' as VALUES('A','O''B').
                            strSQL = strSQL.Substring(0, strSQL.Length - 1) + ")"

                            v_arrInsertSql.Add(strSQL)

                        Catch ex As Exception
                            MsgBox("Gặp lỗi khi xử lý dữ liệu ở dòng thứ [" & v_linenum & "]." & vbCrLf & _
                                   "Dữ liệu tại dòng bị lỗi [" & v_row & "]." & vbCrLf & _
                                   "Chi tiết lỗi thể hiện ở màn hình tiếp theo.", MsgBoxStyle.Critical, strMsgBox_Title)

                            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
                            ' Returns before ExeOracleTransaction runs, so neither the DELETE nor
                            ' any INSERT is executed.
                            Return "-1"
                        End Try
                    End If

                Loop Until v_row Is Nothing
                r_line.Close()
            End Using

            ' Runs only after the whole file has been read and every non-blank line has become an
            ' INSERT.
            v_msg = ExeOracleTransaction(v_arrInsertSql, cnnPCPACK)
        Catch ex As Exception
            v_msg = "-1"
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        'Release memory
        v_numOfCols = 0
        v_linenum = 0
        v_arrInsertSql = Nothing

        Return v_msg
    End Function

    ''' <summary>
    ''' Reads one worksheet of an Excel 97-2003 workbook into a DataTable. On any error it shows the
    ''' message and returns Nothing.
    ''' </summary>
    Function ImportFromXLS(ByVal strFilePath As String, Optional ByVal Sheetname As String = "Sheet1") As DataTable
        Dim strConnString As String
        Dim cnn As OleDbConnection = Nothing

        Try
            'Configure connection to Excel so that the worksheet 
            'tab name is considered as a table name
            strConnString = ""
            ' Jet treats each sheet as a table whose name ends in $, so Sheet1 is read as
            ' [Sheet1$]. No HDR option is given, so the provider default applies and the first row
            ' supplies the column names.
            strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                            "Data Source=" & strFilePath & "; " & _
                            "Jet OLEDB:Engine Type=5;" & _
                            "Extended Properties=Excel 8.0;"

            'Connect Excel
            cnn = New OleDbConnection(strConnString)
            cnn.Open()

            ' Sheetname is placed inside the brackets as given. An unknown sheet raises an error,
            ' which the Catch shows before the function returns Nothing.
            Dim cmd As New OleDbCommand("SELECT * FROM [" & Sheetname & "$]", cnn)
            Dim oda As New OleDbDataAdapter()
            oda.SelectCommand = cmd

            'Get the data
            Dim dt As New DataTable
            oda.Fill(dt)

            ' Closed here on success; the Catch closes it on failure.
            cnn.Close()

            oda = Nothing

            ImportFromXLS = dt
        Catch ex As Exception
            ImportFromXLS = Nothing
            If Not IsNothing(cnn) Then cnn.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        Finally

        End Try
    End Function

    ''' <summary>Count number of lines in CSV file</summary>
    ''' <returns>Number of lines as type Integer</returns>
    Function NumberOfLinesInCSVFile(ByVal v_filename As String) As Integer
        ' Returns -1 for a missing file or a read error, otherwise the count of all lines, blank
        ' ones included. ImportCSV skips blank lines, so this count can exceed the number of rows
        ' it inserts.
        Dim v_numOflines As Integer = 0
        Try
            Dim f As New System.IO.FileInfo(v_filename.Trim)

            If Not f.Exists Then
                v_numOflines = -1
                MsgBox("Không tìm thấy file CSV.", MsgBoxStyle.Critical, strMsgBox_Title)
                Return v_numOflines
            Else
                f = Nothing
            End If

            Using r_line As StreamReader = New StreamReader(v_filename.Trim)
                ' A file that ends with a line break gives no extra line, because ReadLine returns
                ' Nothing right after the last line of text.
                Do While r_line.ReadLine IsNot Nothing
                    v_numOflines += 1
                Loop
                r_line.Close()
            End Using

        Catch ex As Exception
            v_numOflines = -1
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        Return v_numOflines
    End Function

#End Region

#Region " EXPORT DATA "

    ''' <summary>
    ''' Streams the rows of v_strsql to a delimited text file, one line per row, after an optional
    ''' header. With no v_filename a save dialog is shown, and cancelling it returns "" without
    ''' writing anything. Returns "" on success and "-1" after any error.
    ''' </summary>
    Public Function ExportCSVFromOracle(ByVal v_header As String, _
                                        ByVal v_strsql As String, _
                                        ByVal v_connection As OracleClient.OracleConnection, _
                                        Optional ByVal v_filename As String = "", _
                                        Optional ByVal v_showmsg As Boolean = True, _
                                        Optional ByVal v_includeheader As Boolean = True, _
                                        Optional ByVal v_supportunicode As Boolean = True, _
                                        Optional ByVal v_delimiter As String = ",", _
                                        Optional ByVal v_suppress_comma As Boolean = False, _
                                        Optional ByVal v_qualifier As String = "") As String
        Dim v_msg As String = ""
        Dim v_iomsgwrt As StreamWriter = Nothing
        Dim v_savedialog As New SaveFileDialog
        Dim v_orclreader As OracleClient.OracleDataReader = Nothing
        Dim v_fieldCount As Integer = 0
        Dim v_line As String = ""
        
        Try
            If v_filename = "" Then
                v_savedialog.Filter = "csv files (*.csv)|*.csv"
                If v_savedialog.ShowDialog() = DialogResult.OK AndAlso Not v_savedialog.FileName = "" Then
                    v_filename = v_savedialog.FileName
                Else
                    Return v_msg
                End If
            End If

            ' UnicodeEncoding writes UTF-16 little-endian with a byte-order mark. ASCIIEncoding
            ' turns every non-ASCII character into '?'.
            If v_supportunicode Then
                ' False as the second argument overwrites an existing file instead of appending to
                ' it.
                v_iomsgwrt = New StreamWriter(v_filename, False, New UnicodeEncoding)
            Else
                v_iomsgwrt = New StreamWriter(v_filename, False, New ASCIIEncoding)
            End If

            ' The header is written exactly as passed. It is not built from the query's column
            ' names, so the caller must keep it in step with the SELECT list.
            If v_includeheader Then v_iomsgwrt.WriteLine(v_header)

            'OracleReader
            v_orclreader = GetOracleDataReader(v_strsql, v_connection)

            v_fieldCount = v_orclreader.FieldCount

            Do While v_orclreader.Read
                v_line = ""
                ' Every field but the last is followed by the delimiter. The last field is added
                ' after the loop, so no line ends with a delimiter. Example: fields a, b and c
                ' with qualifier " and delimiter ; give "a";"b";"c".
                For i As Integer = 0 To v_fieldCount - 2
                    ' Suppression removes only commas from each value. It leaves the delimiter,
                    ' when that differs, and the qualifier. Example: 1,200 becomes 1200.
                    If v_suppress_comma = True Then
                        v_line = v_line & v_qualifier & v_orclreader(i).ToString.Replace(",", "") & v_qualifier & v_delimiter
                    Else
                        v_line = v_line & v_qualifier & v_orclreader(i) & v_qualifier & v_delimiter
                    End If
                Next

                If v_suppress_comma = True Then
                    v_line = v_line & v_qualifier & v_orclreader(v_fieldCount - 1).ToString.Replace(",", "") & v_qualifier
                Else
                    v_line = v_line & v_qualifier & v_orclreader(v_fieldCount - 1) & v_qualifier
                End If

                v_iomsgwrt.WriteLine(v_line)
            Loop

            v_orclreader.Close()
            v_iomsgwrt.Close()

            ' Shown only after every row has been written and both the reader and the file are
            ' closed.
            If v_showmsg Then MsgBox("Dữ liệu đã được xuất ra file CSV.", MsgBoxStyle.Information, strMsgBox_Title)
        Catch ex As Exception
            v_msg = "-1"
            ' Closing in the Catch releases the reader and the file handle. The partly written
            ' file stays on disk.
            If Not IsNothing(v_orclreader) Then v_orclreader.Close()
            If Not IsNothing(v_iomsgwrt) Then v_iomsgwrt.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        'Free memory
        v_orclreader = Nothing
        v_iomsgwrt = Nothing
        v_line = Nothing
        v_fieldCount = 0
        v_savedialog = Nothing

        Return v_msg
    End Function

    ''' <summary>
    ''' Writes a DataTable to a UTF-16 file chosen in a save dialog, header first. Every value, the
    ''' last one included, is followed by a comma, so each row ends with one: values 1 and x give
    ''' 1,x,. Cancelling the dialog returns "" with no message, and errors return "-1".
    ''' </summary>
    Public Function ExportCSV(ByVal v_header As String, ByVal v_dt As Data.DataTable) As String
        Dim v_msg As String = ""
        Dim v_iomsgwrt As StreamWriter = Nothing
        Dim v_savedialog As New SaveFileDialog
        Dim v_dtreader As DataTableReader = Nothing
        Dim v_fieldCount As Integer = 0
        Dim v_line As String = ""
        Try
            v_savedialog.Filter = "csv files (*.csv)|*.csv"
            If v_savedialog.ShowDialog() = DialogResult.OK AndAlso Not v_savedialog.FileName = "" Then
                v_iomsgwrt = New StreamWriter(v_savedialog.FileName, False, New UnicodeEncoding)
                v_iomsgwrt.WriteLine(v_header)

                'DataTableReader
                v_fieldCount = v_dt.Columns.Count
                ' The reader walks the table's rows in order. v_fieldCount comes from the column
                ' collection, so every column is written.
                v_dtreader = v_dt.CreateDataReader

                Do While v_dtreader.Read
                    v_line = ""
                    For i As Integer = 0 To v_fieldCount - 1
                        v_line = v_line & v_dtreader(i) & ","
                    Next
                    v_iomsgwrt.WriteLine(v_line)
                Loop

                v_dtreader.Close()
                v_iomsgwrt.Close()

                MsgBox("Dữ liệu đã được xuất ra file CSV.", MsgBoxStyle.Information, strMsgBox_Title)
            End If
        Catch ex As Exception
            v_msg = "-1"
            If Not IsNothing(v_dtreader) Then v_dtreader.Close()
            If Not IsNothing(v_iomsgwrt) Then v_iomsgwrt.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        'Free memory
        v_dtreader = Nothing
        v_iomsgwrt = Nothing
        v_line = Nothing
        v_fieldCount = 0
        v_savedialog = Nothing

        Return v_msg
    End Function

    ''' <summary>
    ''' Works like the two-argument ExportCSV, but each value is followed by strDelimeter. With ";"
    ''' the values 1 and x give 1;x;.
    ''' </summary>
    Public Function ExportCSV(ByVal v_header As String, ByVal v_dt As Data.DataTable, ByVal strDelimeter As String) As String
        Dim v_msg As String = ""
        Dim v_iomsgwrt As StreamWriter = Nothing
        Dim v_savedialog As New SaveFileDialog
        Dim v_dtreader As DataTableReader = Nothing
        Dim v_fieldCount As Integer = 0
        Dim v_line As String = ""
        Try
            v_savedialog.Filter = "csv files (*.csv)|*.csv"
            If v_savedialog.ShowDialog() = DialogResult.OK AndAlso Not v_savedialog.FileName = "" Then
                v_iomsgwrt = New StreamWriter(v_savedialog.FileName, False, New UnicodeEncoding)
                v_iomsgwrt.WriteLine(v_header)

                'DataTableReader
                v_fieldCount = v_dt.Columns.Count
                v_dtreader = v_dt.CreateDataReader

                Do While v_dtreader.Read
                    v_line = ""
                    For i As Integer = 0 To v_fieldCount - 1
                        v_line = v_line & v_dtreader(i) & strDelimeter
                    Next
                    v_iomsgwrt.WriteLine(v_line)
                Loop

                v_dtreader.Close()
                v_iomsgwrt.Close()

                MsgBox("Dữ liệu đã được xuất ra file CSV.", MsgBoxStyle.Information, strMsgBox_Title)
            End If
        Catch ex As Exception
            v_msg = "-1"
            If Not IsNothing(v_dtreader) Then v_dtreader.Close()
            If Not IsNothing(v_iomsgwrt) Then v_iomsgwrt.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        'Free memory
        v_dtreader = Nothing
        v_iomsgwrt = Nothing
        v_line = Nothing
        v_fieldCount = 0
        v_savedialog = Nothing

        Return v_msg
    End Function

#End Region

#Region " VALIDATION "

    ''' <summary>
    ''' True only for a whole number that matches an active rate in c102. False covers a fraction,
    ''' an unknown rate and a query error alike.
    ''' </summary>
    Function VAT_RATE_IsValid(ByVal v_vat_rate As Double) As Boolean
        Dim v_isvalid As Boolean = False
        Try
            ' CInt rounds, so any fractional part leaves a non-zero difference. Example: 10.5 -
            ' CInt(10.5) = 10.5 - 10 = 0.5, so 10.5 is rejected without a query.
            If Not v_vat_rate - CInt(v_vat_rate) = 0 Then
                v_isvalid = False
            Else
                ' CStr of a whole Double has no decimal part, so 10.0 is sent as '10' and compared
                ' as text with the stored rate.
                strSQL = "SELECT vat_rate FROM c102 WHERE actflg='A' AND vat_rate='" + CStr(v_vat_rate) + "'"
                Dim v_oraReader As OracleClient.OracleDataReader
                v_oraReader = GetOracleDataReader(strSQL, cnnPCPACK)
                If v_oraReader.HasRows Then
                    v_isvalid = True
                Else
                    v_isvalid = False
                End If
                v_oraReader.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_isvalid
    End Function

    'This function is used to check if the string is consisted of numeric characters only.
    'For example, this function is needed when you have to check country_tel which has 'Numeric' datatype.
    Public Function NumCheck(ByVal str As String) As Boolean
        Dim numstr As String = "0123456789"
        For i As Integer = 0 To str.Length - 1
            If numstr.IndexOf(str(i)) = -1 Then
                Return False
            End If
        Next
        Return True
    End Function

    'Date validation is applied on receipt date, export date. If u want to use this function, u do fellow these step
    'apply this function to before u save
    Public Function DateValidate(ByVal pres_date As String) As Boolean
        Dim dd, mm, yy As String   'store day/month/year
        Dim s(3) As String   'store 3 part of the input date
        Dim d As Date      'store the date after convert to date format
        'Check valid length
        If (Len(Trim(pres_date)) = 0) Or (pres_date.Length > 10) Then Return False
        'Check valid date format
        Dim posfir As Integer = InStr(1, Trim(pres_date), "/")
        ' At least two slashes are required. With none, posfir is 0, so the second search also
        ' starts at position 1, finds nothing and returns False.
        If InStr(posfir + 1, Trim(pres_date), "/") = 0 Then pres_date = "" : Return False 'Stop if second "/" not exist
        Try
            s = Trim(pres_date).Split(CChar("/"))
            dd = s(0)
            mm = s(1)
            yy = s(2)
            ' An empty part passes NumCheck, but CInt("") then throws and the Catch returns False.
            ' Example: 12//2020.
            If Not NumCheck(dd) Then Return False
            If Not NumCheck(mm) Then Return False
            If Not NumCheck(yy) Then Return False
            ' Month 0, day 0 and days past the end of the month are left to the Date constructor,
            ' which throws. Example: 31/02/2020 throws and returns False.
            If CInt(mm) > 12 Then Return False
            ' The year is used as written, so 15/6/20 means year 20 and passes as a past date.
            ' Year 0 throws.
            d = New Date(CInt(yy), CInt(mm), CInt(dd))
            ' Today has no time part, so today's date is accepted and tomorrow's is not.
            If d > Today Then
                pres_date = ""
                Return False
            End If
        Catch ex As Exception
            pres_date = ""
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns "YES" or "NO" for whether the stock-in number is active in s100, or "-1" after a
    ''' query error.
    ''' </summary>
    Function S_STKIN_NO_IsExisted(ByVal v_stkin_no As String) As String
        Dim v_reader As OracleClient.OracleDataReader = Nothing
        Dim v_isExisted As String = ""
        Try
            strSQL = "SELECT 'X' FROM s100 WHERE actflg='A' AND stkin_no='" + Replace(v_stkin_no, "'", "''") + "'"
            v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
            If v_reader.HasRows Then
                v_isExisted = "YES"
            Else
                v_isExisted = "NO"
            End If
            v_reader.Close()
        Catch ex As Exception
            v_isExisted = "-1"
            If Not IsNothing(v_reader) Then v_reader.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_isExisted
    End Function

    ''' <summary>
    ''' Returns "-1" when the stock-in number is not active in s100. Otherwise it returns "YES" when
    ''' any of its s101 lines is not at status 60 or has a container or delivery number other than a
    ''' single space, and "NO" when none does.
    ''' </summary>
    Function S_BikesInStkinNoHasBeenDeliveredOut(ByVal v_stkin_no As String) As String
        Dim v_reader As OracleClient.OracleDataReader = Nothing
        Dim v_retv As String = ""
        Try
            strSQL = "SELECT 'X' FROM s100 WHERE actflg='A' AND stkin_no='" + Replace(v_stkin_no, "'", "''") + "'"
            v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
            If v_reader.HasRows Then
                v_reader.Close()
                ' With GROUP BY, COUNT(*) returns no row when nothing matches, so HasRows, not the
                ' count, decides the answer. NULL columns fail the <> tests and do not count.
                strSQL = "SELECT COUNT(*) FROM s101 WHERE stkin_no = '" + Replace(v_stkin_no, "'", "''") + "' AND (stat_code <> '60' OR in_cont_no <> ' ' OR out_cont_no <> ' ' OR delivery_no <> ' ') GROUP BY stkin_no"
                v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
                If v_reader.HasRows Then
                    v_retv = "YES"
                Else
                    v_retv = "NO"
                End If
            Else
                v_retv = "-1"
            End If
            ' Closes whichever reader is current: the s101 one when the number exists, otherwise
            ' the s100 one.
            v_reader.Close()
        Catch ex As Exception
            v_retv = "-1"
            If Not IsNothing(v_reader) Then v_reader.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_retv
    End Function

    ''' <summary>
    ''' Returns "-1" when the container is not active in s202. Otherwise its s203 lines are matched
    ''' to s101 by f_header and f_no. "YES" means at least one of them is in a different inbound
    ''' container or is not at status 60.
    ''' </summary>
    Function S_BikesInContNoHasBeenDeliveredOut(ByVal v_cont_no As String) As String
        Dim v_reader As OracleClient.OracleDataReader = Nothing
        Dim v_retv As String = ""
        Try
            strSQL = "SELECT 'X' FROM s202 WHERE actflg='A' AND cont_no='" + Replace(v_cont_no, "'", "''") + "'"
            v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
            If v_reader.HasRows Then
                v_reader.Close()
                strSQL = "SELECT COUNT(*) " + _
                            "FROM s101 t1,(SELECT f_header, f_no FROM s203 WHERE cont_no = '" + Replace(v_cont_no, "'", "''") + "') t2 " + _
                            "WHERE t1.f_header = t2.f_header " + _
                            "AND t1.f_no = t2.f_no " + _
                            "AND (in_cont_no <> '" + Replace(v_cont_no, "'", "''") + "' OR stat_code <> '60')"
                v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
                ' Without GROUP BY, COUNT(*) always returns exactly one row, so Read is called
                ' without checking HasRows and the value is tested directly.
                v_reader.Read()
                If v_reader(0) > 0 Then
                    v_retv = "YES"
                Else
                    v_retv = "NO"
                End If
            Else
                v_retv = "-1"
            End If
            v_reader.Close()
        Catch ex As Exception
            v_retv = "-1"
            If Not IsNothing(v_reader) Then v_reader.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_retv
    End Function

    ''' <summary>
    ''' A blank number returns "-1" without a query. Otherwise the result is "YES" when an active
    ''' row exists in w001 or, failing that, in w002, and "NO" when neither table has one.
    ''' </summary>
    Function WR_NO_HasBeenAssigned(ByVal v_wr_no As String) As String
        Dim v_reader As OracleClient.OracleDataReader = Nothing
        Dim v_retv As String = ""
        Try
            If v_wr_no.Trim = "" Then
                v_retv = "-1"
            Else
                strSQL = "SELECT 'X' FROM w001 WHERE actflg='A' AND wr_no='" + Replace(v_wr_no, "'", "''") + "'"
                v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
                If v_reader.HasRows Then
                    v_retv = "YES"
                    v_reader.Close()
                Else
                    v_reader.Close()
                    strSQL = "SELECT 'X' FROM w002 WHERE actflg='A' AND wr_no='" + Replace(v_wr_no, "'", "''") + "'"
                    v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
                    If v_reader.HasRows Then
                        v_retv = "YES"
                        v_reader.Close()
                    Else
                        v_retv = "NO"
                        v_reader.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            v_retv = "-1"
            If Not IsNothing(v_reader) Then v_reader.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_retv
    End Function

    ''' <summary>
    ''' TRIM applies only to the stored part number, so the argument must already be trimmed. On an
    ''' error the function returns its default, False.
    ''' </summary>
    Function PART_NOIsExisted(ByVal v_partno As String) As Boolean
        Try
            strSQL = "SELECT 'X' FROM pmst016 WHERE sp_active = 'A' AND sp_2r_flag = '1' AND TRIM(sp_partno) = '" + Replace(v_partno, "'", "''") + "'"
            Dim reader As OracleClient.OracleDataReader
            reader = GetOracleDataReader(strSQL, cnnPCPACK)
            If reader.HasRows Then
                PART_NOIsExisted = True
            Else
                PART_NOIsExisted = False
            End If
            reader.Close()
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function


#Region " ACCOUNT CODE RELATED TO ITEM MANAGEMENT "

    ''' <summary>
    ''' Fills v_cbo with the accounts linked to the item in gpu025, each shown as code-name and
    ''' valued by code. It then picks a selection and sets whether the user may change it.
    ''' </summary>
    Sub GPU_ShowAccountCodesOfItem(ByVal v_cbo As ComboBox, ByVal v_item_code As String, ByVal v_default_account As String)
        Try
            strSQL = "SELECT t1.accnt_code,t1.accnt_code ||'-'||accnt_name_v accnt_name " + _
                        "FROM gpu025 t1,gpu004 t2 " + _
                        "WHERE t1.accnt_code=t2.accnt_code " + _
                        "AND item_code='" + Replace(v_item_code, "'", "''") + "' ORDER BY t1.accnt_code"

            PopulateComboBox(v_cbo, strSQL, "ACCNT_NAME", "ACCNT_CODE", cnnPCPACK)
            ' A single account is selected outright. Otherwise the default is selected by value,
            ' which leaves nothing selected when the default is not in the list.
            If v_cbo.Items.Count = 1 Then
                v_cbo.SelectedIndex = 0
            Else
                v_cbo.SelectedValue = v_default_account
            End If

            ' Only "Y" in the global setting lets the user pick another account. The lime
            ' background marks the box as editable.
            If g_strAllowMultipleAccountPerItem = "Y" Then
                v_cbo.Enabled = True
                v_cbo.BackColor = Color.Lime
            Else
                v_cbo.Enabled = False
                ' A disabled box takes its parent's colour, so v_cbo must already sit in a
                ' container. Without one, the Catch shows the error.
                v_cbo.BackColor = v_cbo.Parent.BackColor
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' True only when the code is active in gpu004. A query error shows the message and returns
    ''' False.
    ''' </summary>
    Function GPU_ACCNT_CODE_IsExisted(ByVal v_accnt_code As String) As Boolean
        Dim v_isExisted As Boolean = False
        Try
            strSQL = "SELECT accnt_code FROM gpu004 " + _
                "WHERE actflg='A' AND accnt_code='" + Replace(v_accnt_code, "'", "''") + "'"

            Dim v_reader As OracleClient.OracleDataReader
            v_reader = GetOracleDataReader(strSQL, cnnPCPACK)
            If v_reader.HasRows Then
                v_isExisted = True
            Else
                v_isExisted = False
            End If
            v_reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return v_isExisted
    End Function

#End Region

#End Region

End Module
