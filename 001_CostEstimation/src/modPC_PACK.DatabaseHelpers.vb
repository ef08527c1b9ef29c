Imports System.Data.OracleClient

Partial Public Module modPC_PACK
    ''' <summary>
    ''' Reports whether the month given as yyyymm has a row in s305, which counts as closed. It runs
    ''' on cnnPCPACK and overwrites the shared strSQL.
    ''' </summary>
    Public Function MonthIsClosed(ByVal yyyymm As String) As Boolean
        Dim cmd As OracleCommand
        Dim dr As OracleDataReader
        Try
            ' Single quotes in the key are doubled so the value stays one SQL string literal. The
            ' query only tests whether a row exists and never reads clsg_dtm.
            strSQL = "SELECT clsg_dtm FROM s305 WHERE yyyymm='" & Replace(yyyymm, "'", "''") & "'"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dr = cmd.ExecuteReader
            ' Any matching row counts as closed, whatever clsg_dtm holds, including NULL.
            If dr.HasRows Then
                MonthIsClosed = True
            Else
                MonthIsClosed = False
            End If
            dr.Close()
        Catch ex As System.Exception
            ' When the query fails, the month is treated as closed, so a caller that blocks edits
            ' on closed months stays blocked.
            MonthIsClosed = True
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing
        dr = Nothing
    End Function
	
    ''' <summary>
    ''' Returns the length of a month by counting days from its first day to the first day of the
    ''' next month. On error it returns 0.
    ''' </summary>
    Public Function GetDaysOfMonth(ByVal v_year As Integer, ByVal v_month As Integer) As Integer
        GetDaysOfMonth = 0
        Try
            ' DateSerial rolls an out-of-range month over, so year 2023 and month 13 become
            ' January 2024.
            Dim v_current_month As Date = DateSerial(v_year, v_month, 1)
            Dim v_next_month As Date = DateAdd(DateInterval.Month, 1, v_current_month)
            ' For example, 2024-02-01 to 2024-03-01 is 29 days, and 2023-02-01 to 2023-03-01 is
            ' 28.
            GetDaysOfMonth = CInt(DateDiff(DateInterval.Day, v_current_month, v_next_month))
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Fills the combo's item list and its autocomplete list from the first column of a query.
    ''' Returns silently, leaving the combo unchanged, when the connection is Nothing or closed.
    ''' </summary>
    Public Sub PopulateComboBox(ByVal v_cbo As ComboBox, ByVal v_strsql As String, ByVal v_connection As OracleConnection)
        Dim rs As OracleDataReader = Nothing
        Try
            ' Only a Closed state is rejected; any other state goes on to run the query.
            If (v_connection Is Nothing OrElse v_connection.State = ConnectionState.Closed) Then
                Exit Sub
            End If
			
            rs = GetOracleDataReader(v_strsql, v_connection)
            ' Old items and suggestions are cleared before reading, so repeated calls replace the
            ' lists rather than add to them.
            v_cbo.Items.Clear()
            v_cbo.AutoCompleteCustomSource.Clear()
            v_cbo.DropDownStyle = ComboBoxStyle.DropDown
            v_cbo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            v_cbo.AutoCompleteSource = AutoCompleteSource.CustomSource
			
            While rs.Read
                v_cbo.Items.Add(rs(0))
                ' CStr on a DBNull value throws, which stops the fill partway and shows the error
                ' box. Items added before that row remain.
                v_cbo.AutoCompleteCustomSource.Add(CStr(rs(0)))
            End While
            rs.Close()
        Catch ex As System.Exception
            If Not IsNothing(rs) Then rs.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        rs = Nothing
    End Sub
	
    ''' <summary>
    ''' Binds the combo to the query result so that the selected value comes from v_value_member and
    ''' the shown text from v_display_member. It also copies the display column into the
    ''' autocomplete list.
    ''' </summary>
    Public Sub PopulateComboBox(ByVal v_cbo As ComboBox, ByVal v_strsql As String, ByVal v_display_member As String, ByVal v_value_member As String, ByVal v_connection As OracleConnection)
        Dim ds As DataSet
        Dim row As DataRow
        Try
            If (v_connection Is Nothing OrElse v_connection.State = ConnectionState.Closed) Then
                Exit Sub
            End If
			
            ' GetOracleDataset returns a DataSet with no tables when its query fails, so Tables(0)
            ' then throws and lands in the Catch below.
            ds = GetOracleDataset(v_strsql, v_connection)
            v_cbo.DataSource = ds.Tables(0)
            ' ValueMember and DisplayMember must name columns of the query result, or the binding
            ' throws and goes to the Catch.
            v_cbo.ValueMember = v_value_member
            v_cbo.DisplayMember = v_display_member
            v_cbo.DropDownStyle = ComboBoxStyle.DropDown
            v_cbo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            v_cbo.AutoCompleteSource = AutoCompleteSource.CustomSource
            v_cbo.AutoCompleteCustomSource.Clear()
            ' Suggestions are built from the display column only, so typed text matches what the
            ' user sees.
            For Each row In ds.Tables(0).Rows
                v_cbo.AutoCompleteCustomSource.Add(row.Item(v_display_member).ToString())
            Next
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Sub
	
    ''' <summary>
    ''' Strips the nine characters that Windows forbids in file names. For example, "a/b:c?.txt"
    ''' becomes "abc.txt". A Nothing input throws inside the Try and returns "".
    ''' </summary>
    Public Function FilterInvalidCharacters(ByVal v_str As String) As String
        FilterInvalidCharacters = ""
        Try
            v_str = v_str.Replace("\", "")
            v_str = v_str.Replace("/", "")
            v_str = v_str.Replace(":", "")
            v_str = v_str.Replace("*", "")
            v_str = v_str.Replace("?", "")
            v_str = v_str.Replace("""", "")
            v_str = v_str.Replace(">", "")
            v_str = v_str.Replace("<", "")
            v_str = v_str.Replace("|", "")
            FilterInvalidCharacters = v_str
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Splits text on CRLF into trimmed lines and drops empty lines between breaks. On error it
    ''' returns Nothing, because the return value is set only at the end of the Try.
    ''' </summary>
    Public Function MultiLineTextToArrayList(ByVal v_str As String) As ArrayList
        Dim arr As ArrayList = New ArrayList
        Dim v_begin As Integer = 0
        Dim v_end As Integer = 0
		
        Try
            ' An empty string returns an empty list without searching.
            If (v_str.Length > 0) Then
                v_end = v_str.IndexOf(vbCrLf, v_begin)
                While (v_end >= 0 AndAlso v_end <= v_str.Length)
                    ' After the first pass, v_begin points at the CRLF itself, so a piece that is
                    ' exactly CRLF is an empty line and is skipped. Other pieces start with CRLF,
                    ' which Trim removes.
                    If (Not v_str.Substring(v_begin, v_end - v_begin) = vbCrLf) Then
                        arr.Add(v_str.Substring(v_begin, v_end - v_begin).Trim)
                    End If
                    ' The next search starts one past v_begin, so the CRLF just found is not
                    ' matched again. Trace "a\r\n\r\nb": this adds "a", skips "\r\n", then ends
                    ' the loop.
                    v_begin = v_end
                    v_end = v_str.IndexOf(vbCrLf, v_begin + 1)
                End While
                ' The text after the last CRLF is always added, so "a\r\nb" gives "a" and "b",
                ' while a trailing "a\r\n" gives "a" plus a final empty string.
                arr.Add(v_str.Substring(v_begin, v_str.Length - v_begin).Trim)
            End If
            MultiLineTextToArrayList = arr
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        arr = Nothing
        v_begin = 0
        v_end = 0
    End Function

    ''' <summary>
    ''' Splits on a delimiter and keeps trimmed pieces. A piece is dropped only when it is empty
    ''' before trimming, so a piece of spaces only is kept as "". On error it returns whatever was
    ''' gathered so far.
    ''' </summary>
    Public Function MultiLineTextToArrayList(ByVal v_str As String, ByVal sDelimeter As String) As ArrayList
        Dim arr As ArrayList = New ArrayList
        Try
            Dim arr_str() As String = v_str.Split(sDelimeter)
            Dim i As Integer
            For i = 0 To arr_str.Length - 1
                If arr_str(i) <> "" Then
                    arr.Add(arr_str(i).Trim)
                End If
            Next
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        Return arr
    End Function
    ''' <summary>
    ''' Returns True when v_table has a row with sys_user='SYS' whose v_field_name equals v_value.
    ''' On error it returns False.
    ''' </summary>
    Public Function IsSystemRecord(ByVal v_connection As OracleConnection, ByVal v_table As String, ByVal v_field_name As String, ByVal v_value As String) As Boolean
        IsSystemRecord = False
        Dim rs As OracleDataReader
        Try
            ' Only the value has its quotes doubled; the table and field names are spliced into
            ' the SQL as given.
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE sys_user='SYS' AND " & v_field_name & " = '" & Replace(v_value, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsSystemRecord = True
            Else
                IsSystemRecord = False
            End If
            rs.Close()
            rs = Nothing
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Checks whether a domain suffix, with or without its leading dot, is one label found in the
    ''' built-in list of generic and country suffixes. For example, "com" gives True, while "co.uk"
    ''' and "" give False.
    ''' </summary>
    Public Function EXTisOK(ByVal sEXT As String) As Boolean
        Dim sExList As String = ""
        EXTisOK = False
        ' A leading dot is added so every candidate has the same ".XX" shape as the list entries.
        If (Left(sEXT, 1) <> ".") Then
            sEXT = "." + sEXT
        End If
        sEXT = sEXT.ToUpper
        sExList = sExList & ".COM.EDU.GOV.NET.BIZ.ORG.TV"
        sExList = sExList & ".AF.AL.DZ.As.AD.AO.AI.AQ.AG.AP.AR.AM.AW.AU.AT.AZ.BS.BH.BD.BB.BY"
        sExList = sExList & ".BE.BZ.BJ.BM.BT.BO.BA.BW.BV.BR.IO.BN.BG.BF.MM.BI.KH.CM.CA.CV.KY"
        sExList = sExList & ".CF.TD.CL.CN.CX.CC.CO.KM.CG.CD.CK.CR.CI.HR.CU.CY.CZ.DK.DJ.DM.DO"
        sExList = sExList & ".TP.EC.EG.SV.GQ.ER.EE.ET.FK.FO.FJ.FI.CS.SU.FR.FX.GF.PF.TF.GA.GM.GE.DE"
        sExList = sExList & ".GH.GI.GB.GR.GL.GD.GP.GU.GT.GN.GW.GY.HT.HM.HN.HK.HU.IS.IN.ID.IR.IQ"
        sExList = sExList & ".IE.IL.IT.JM.JP.JO.KZ.KE.KI.KW.KG.LA.LV.LB.LS.LR.LY.LI.LT.LU.MO.MK.MG"
        sExList = sExList & ".MW.MY.MV.ML.MT.MH.MQ.MR.MU.YT.MX.FM.MD.MC.MN.MS.MA.MZ.NA"
        sExList = sExList & ".NR.NP.NL.AN.NT.NC.NZ.NI.NE.NG.NU.NF.KP.MP.NO.OM.PK.PW.PA.PG.PY"
        sExList = sExList & ".PE.PH.PN.PL.PT.PR.QA.RE.RO.RU.RW.GS.SH.KN.LC.PM.ST.VC.SM.SA.SN.SC"
        sExList = sExList & ".SL.SG.SK.SI.SB.SO.ZA.KR.ES.LK.SD.SR.SJ.SZ.SE.CH.SY.TJ.TW.TZ.TH.TG.TK"
        sExList = sExList & ".TO.TT.TN.TR.TM.TC.TV.UG.UA.AE.UK.US.UY.UM.UZ.VU.VA.VE.VN.VG.VI"
        sExList = sExList & ".WF.WS.EH.YE.YU.ZR.ZM.ZW"
        ' The list is uppercased as well because it is not written entirely in capitals, such as
        ' ".As", and the search is case-sensitive.
        sExList = sExList.ToUpper
        ' A dot is appended to both strings so only whole entries match: ".CO." is found, but
        ' ".C." is not. The second test rejects any further dot, so multi-label suffixes such as
        ' ".CO.UK" fail.
        If InStr(sExList & ".", sEXT & ".") <> 0 AndAlso InStr(2, sEXT, ".") = 0 Then EXTisOK = True
    End Function
	
    ''' <summary>
    ''' Deletes every row of the given table whose uname equals v_uname. Errors are shown and
    ''' otherwise ignored.
    ''' </summary>
    Public Sub DeleteTempTable(ByVal v_connection As OracleConnection, ByVal v_table_name As String, ByVal v_uname As String)
        Dim cmd As OracleCommand
        Try
            ' Oracle accepts DELETE without FROM. The table name is spliced as given, and only the
            ' user value has its quotes doubled.
            strSQL = "DELETE " & v_table_name & " WHERE uname='" & Replace(v_uname, "'", "''") & "'"
            cmd = New OracleCommand(strSQL, v_connection)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Sub
	
    ''' <summary>
    ''' Runs a query into a new DataSet under the table name "T". On error the DataSet comes back
    ''' with no tables, not Nothing.
    ''' </summary>
    Public Function GetOracleDataset(ByVal v_strsql As String, ByVal v_connection As OracleConnection) As DataSet
        GetOracleDataset = New DataSet
        Try
            Dim v_da As OracleDataAdapter = New OracleDataAdapter(v_strsql, v_connection)
            v_da.Fill(GetOracleDataset, "T")
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement on the connection and opens it first if it is closed. There is no Try, so
    ''' SQL errors propagate to the caller, unlike the helpers above.
    ''' </summary>
    Public Sub ExecuteSQL(ByVal strSQL As String, ByVal oConn As OracleConnection)
        Dim cmd As New OracleCommand
        If Not oConn Is Nothing AndAlso oConn.State = ConnectionState.Closed Then oConn.Open()
        cmd.Connection = oConn
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Reuses the caller's command, so the statement runs under whatever connection and transaction
    ''' that command already carries. Its CommandText is overwritten.
    ''' </summary>
    Public Sub ExecuteSQL(ByVal strSQL As String, ByRef cmd As OracleCommand)
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Returns the first column of the first row as an Integer. No row gives Nothing, which CInt
    ''' turns into 0, and a DBNull value throws to the caller.
    ''' </summary>
    Public Function ExecuteSQLReturnValue(ByVal strSQL As String, ByVal oConn As OracleConnection) As Integer
        Dim cmd As New OracleCommand
        If Not oConn Is Nothing AndAlso oConn.State = ConnectionState.Closed Then oConn.Open()
        cmd.Connection = oConn
        cmd.CommandText = strSQL
        cmd.CommandType = CommandType.Text
        Return CInt(cmd.ExecuteScalar)
    End Function
    ''' <summary>
    ''' Runs every statement in the list inside one transaction, so either all are committed or all
    ''' are rolled back. Returns "" on success and "-1" on failure.
    ''' </summary>
    Public Function ExeOracleTransaction(ByVal v_sql As ArrayList, ByVal v_connection As OracleConnection) As String
        Dim v_sql_string As String = ""
        Dim v_returned_string As String = ""
        ' BeginTransaction needs an open connection. This line is outside the Try, so a closed
        ' connection throws to the caller.
        Dim v_oratran As OracleTransaction = v_connection.BeginTransaction
        Dim v_oracmd As OracleCommand = New OracleCommand
        v_oracmd.Connection = v_connection
        v_oracmd.CommandType = CommandType.Text
        v_oracmd.Transaction = v_oratran
        Try
            ' v_sql_string keeps the statement being run, so when one fails the message below
            ' names that exact statement.
            For Each v_sql_string In v_sql
                v_oracmd.CommandText = v_sql_string
                v_oracmd.ExecuteNonQuery()
            Next
            v_oratran.Commit()
        Catch ex As System.Exception
            v_returned_string = "-1"
            v_oratran.Rollback()
            ' The first box shows the failing statement, and the second box shows the full
            ' exception.
            MsgBox("Dòng lệnh gây ra lỗi:" & vbCrLf & vbCrLf & "[" _
                            & v_sql_string & "]." & vbCrLf & vbCrLf & "Chi tiết lỗi thể hiện ở màn hình tiếp theo.", MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        v_oracmd.Dispose()
        v_oratran.Dispose()
        v_sql_string = Nothing
        Return v_returned_string
    End Function
	
    ''' <summary>
    ''' Returns True when any row of v_table has v_field_name equal to v_value.
    ''' </summary>
    Public Function IsDuplicatedPK(ByVal v_table As String, ByVal v_field_name As String, _
    ByVal v_value As String, ByVal v_connection As OracleConnection) As Boolean
        IsDuplicatedPK = False
        Dim rs As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE " & v_field_name & "='" & Replace(v_value, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsDuplicatedPK = True
            Else
                IsDuplicatedPK = False
            End If
            rs.Close()
        Catch ex As System.Exception
            ' On error it reports a duplicate, so a caller that refuses duplicates will refuse the
            ' save instead of inserting.
            IsDuplicatedPK = True
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Builds an AND of field='value' pairs from two parallel arrays and reports whether any row
    ''' matches. On query error it returns False.
    ''' </summary>
    Public Function IsExistedRecord(ByVal Table_Name As String, ByVal Field_name() As Object, ByVal Value() As Object, ByVal v_connection As OracleConnection) As Boolean
        IsExistedRecord = False
        Dim strWhere As String = ""
        Dim st As Integer
        Dim rs As OracleDataReader = Nothing
        For st = 0 To UBound(Field_name)
            ' "" & Value(st) turns Nothing into an empty string. Value must have at least as many
            ' entries as Field_name.
            strWhere &= Field_name(st) & "='" & Replace("" & Value(st), "'", "''") & "' AND "
        Next
        ' Removing the last four characters drops the trailing "AND " and leaves one space. For
        ' example, fields {a,b} and values {1,x'y} give "a='1' AND b='x''y' ".
        strWhere = strWhere.Remove(strWhere.Length - 4)
        Try
            strSQL = "SELECT 'X' FROM " & Table_Name & " WHERE " & strWhere
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            If Not IsNothing(rs) Then rs.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        strSQL = ""
        rs = Nothing
    End Function

    ''' <summary>
    ''' Same test as the connection overload above, but run through the caller's command, so it uses
    ''' that command's connection and transaction. Its CommandText is replaced.
    ''' </summary>
    Public Function IsExistedRecord(ByVal Table_Name As String, ByVal Field_name() As Object, ByVal Value() As Object, ByVal t_cmd As OracleCommand) As Boolean
        IsExistedRecord = False
        Dim strWhere As String = ""
        Dim st As Integer
        Dim rs As OracleDataReader = Nothing
        For st = 0 To UBound(Field_name)
            strWhere &= Field_name(st) & "='" & Replace("" & Value(st), "'", "''") & "' AND "
        Next
        strWhere = strWhere.Remove(strWhere.Length - 4)
        Try
            strSQL = "SELECT 'X' FROM " & Table_Name & " WHERE " & strWhere
            t_cmd.CommandText = strSQL
            rs = t_cmd.ExecuteReader
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            If Not IsNothing(rs) Then rs.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        strSQL = ""
        rs = Nothing
    End Function
    ''' <summary>
    ''' One-field existence test; returns False on error.
    ''' </summary>
    Public Function IsExistedRecord(ByVal v_table As String, ByVal v_field_name1 As String, ByVal v_value1 As String, ByVal v_connection As OracleConnection) As Boolean
        IsExistedRecord = False
        Dim rs As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE " & v_field_name1 & "='" & Replace(v_value1, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Two-field existence test; both conditions must hold, and it returns False on error.
    ''' </summary>
    Public Function IsExistedRecord(ByVal v_table As String, ByVal v_field_name1 As String, ByVal v_field_name2 As String _
    , ByVal v_value1 As String, ByVal v_value2 As String, ByVal v_connection As OracleConnection) As Boolean
        IsExistedRecord = False
        Dim rs As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE " _
                    & v_field_name1 & "='" & Replace(v_value1, "'", "''") & "' AND " _
                    & v_field_name2 & "='" & Replace(v_value2, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Three-field existence test joined with AND; returns False on error.
    ''' </summary>
    Public Function IsExistedRecord(ByVal v_table As String, ByVal v_field_name1 As String _
    , ByVal v_field_name2 As String, ByVal v_field_name3 As String, ByVal v_value1 As String, ByVal v_value2 As String, ByVal v_value3 As String, ByVal v_connection As OracleConnection) As Boolean
        IsExistedRecord = False
        Dim rs As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE " _
                    & v_field_name1 & "='" & Replace(v_value1, "'", "''") & "' AND " _
                    & v_field_name2 & "='" & Replace(v_value2, "'", "''") & "' AND " _
                    & v_field_name3 & "='" & Replace(v_value3, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
	
    ''' <summary>
    ''' Four-field existence test joined with AND; returns False on error.
    ''' </summary>
    Public Function IsExistedRecord(ByVal v_table As String, ByVal v_field_name1 As String, ByVal v_field_name2 As String _
    , ByVal v_field_name3 As String, ByVal v_field_name4 As String, ByVal v_value1 As String, ByVal v_value2 As String _
    , ByVal v_value3 As String, ByVal v_value4 As String, ByVal v_connection As OracleConnection) As Boolean
        IsExistedRecord = False
        Dim rs As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM " & v_table & " WHERE " _
                    & v_field_name1 & "='" & Replace(v_value1, "'", "''") & "' AND " _
                    & v_field_name2 & "='" & Replace(v_value2, "'", "''") & "' AND " _
                    & v_field_name3 & "='" & Replace(v_value3, "'", "''") & "' AND " _
                    & v_field_name4 & "='" & Replace(v_value4, "'", "''") & "'"
            rs = GetOracleDataReader(strSQL, v_connection)
            If rs.HasRows Then
                IsExistedRecord = True
            Else
                IsExistedRecord = False
            End If
            rs.Close()
        Catch ex As System.Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
End Module
