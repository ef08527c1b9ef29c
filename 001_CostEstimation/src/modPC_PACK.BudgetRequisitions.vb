' Holds the budget-period setup routine and the yes/no lookups that screens run before they save
' or change budget and requisition data. GenerateSequence builds one batch of guarded INSERT
' statements that seed period, month and payment-date rows for the current and next year, then
' hands the whole batch to ExeOracleTransaction. Each checker builds a SELECT against cnnPCPACK
' and reports only whether any row came back. Every routine writes its text into the module-level
' strSQL, so that value is overwritten by whichever routine ran last. On an error each routine
' shows the exception text in a critical MsgBox and returns its current value instead of
' rethrowing.
Imports System.Data.OracleClient

Partial Module modPC_PACK

#Region "Pre-procssing routines"

#Region "Sequence Generation Routine"
    ''' <summary>
    ''' Seeds gpu101, gpu102 and gpu103 for the year of SYSDATE and the year after it, and returns
    ''' the result of ExeOracleTransaction, or "-1" if an exception is raised. Every INSERT selects
    ''' from dual with a NOT EXISTS guard on its key, so running it again only adds rows that are
    ''' still missing. It queues 64 statements: 4 periods, 36 period-month rows and 24 payment-date
    ''' rows.
    ''' </summary>
    Public Function GenerateSequence() As String
        Dim strMsg As String = ""
        Dim strSQLCollection As New ArrayList
        ' Single quotes are doubled so the user and workstation names stay inside the SQL string
        ' literals they are pasted into.
        Dim strUsr As String = Replace(strUserName, "'", "''")
        Dim strWks As String = Replace(strWksName, "'", "''")

        Try

            ' Period key is the year followed by '-1H'. The next three statements repeat this for
            ' '-2H' and for both halves of the following year.
            strSQL = "INSERT INTO gpu101(ctdusr,ctdwks,bdgt_period,mdfusr,mdfwks) " & _
                     "SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || '-1H','" & _
                            strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu101 WHERE bdgt_period = to_char(SYSDATE, 'YYYY') || '-1H')"
            strSQLCollection.Add(strSQL)

            strSQL = "INSERT INTO gpu101(ctdusr,ctdwks,bdgt_period,mdfusr,mdfwks) " & _
                     "SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || '-2H','" & _
                            strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu101 WHERE bdgt_period = to_char(SYSDATE, 'YYYY') || '-2H')"
            strSQLCollection.Add(strSQL)

            ' add_months(SYSDATE,12) gives next year's YYYY without any year arithmetic on the
            ' client side.
            strSQL = "INSERT INTO gpu101(ctdusr,ctdwks,bdgt_period,mdfusr,mdfwks) " & _
                     "SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || '-1H','" & _
                            strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu101 WHERE bdgt_period = to_char(add_months(SYSDATE,12), 'YYYY') || '-1H')"
            strSQLCollection.Add(strSQL)

            strSQL = "INSERT INTO gpu101(ctdusr,ctdwks,bdgt_period,mdfusr,mdfwks) " & _
                     "SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || '-2H','" & _
                            strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu101 WHERE bdgt_period = to_char(add_months(SYSDATE,12), 'YYYY') || '-2H')"
            strSQLCollection.Add(strSQL)

            ' The 1H period gets all twelve months. For i = 3, lpad('3',2,'0') yields '03', so
            ' bdgt_mth becomes YYYY03. The guard checks the period and month together, so the same
            ' month may appear under both halves.
            For i As Integer = 1 To 12
                strSQL = "INSERT INTO gpu102(ctdusr,ctdwks,bdgt_period,bdgt_mth,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || '-1H',to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'),'" & _
                                strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu102 WHERE bdgt_period = to_char(SYSDATE, 'YYYY') || '-1H' AND bdgt_mth=to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            ' The 2H period gets only months 07 to 12, giving 6 rows per year against 12 for 1H.
            For i As Integer = 7 To 12
                strSQL = "INSERT INTO gpu102(ctdusr,ctdwks,bdgt_period,bdgt_mth,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || '-2H',to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'),'" & _
                                strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu102 WHERE bdgt_period = to_char(SYSDATE, 'YYYY') || '-2H' AND bdgt_mth=to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            For i As Integer = 1 To 12
                strSQL = "INSERT INTO gpu102(ctdusr,ctdwks,bdgt_period,bdgt_mth,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || '-1H',to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'),'" & _
                                strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu102 WHERE bdgt_period = to_char(add_months(SYSDATE,12), 'YYYY') || '-1H' AND bdgt_mth=to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            For i As Integer = 7 To 12
                strSQL = "INSERT INTO gpu102(ctdusr,ctdwks,bdgt_period,bdgt_mth,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || '-2H',to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'),'" & _
                                strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu102 WHERE bdgt_period = to_char(add_months(SYSDATE,12), 'YYYY') || '-2H' AND bdgt_mth=to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            ' For accept months 01 to 11, the planned pay date is the 15th of the following month
            ' in YYYYMMDD form. For i = 3, acpt_mth is YYYY03 and plan_pay_dat is YYYY0415.
            For i As Integer = 1 To 11
                strSQL = "INSERT INTO gpu103(ctdusr,ctdwks,acpt_mth,plan_pay_dat,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'),to_char(SYSDATE, 'YYYY') || lpad('" & _
                         i + 1 & "',2,'0') || '15','" & strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu103 WHERE acpt_mth = to_char(SYSDATE, 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            ' December is handled on its own because i + 1 would give month 13. Its pay date rolls
            ' into January 15 of the next year instead.
            strSQL = "INSERT INTO gpu103(ctdusr,ctdwks,acpt_mth,plan_pay_dat,mdfusr,mdfwks) " & _
                     " SELECT '" & strUsr & "','" & strWks & "',to_char(SYSDATE, 'YYYY') || '12',to_char(add_months(SYSDATE,12), 'YYYY') || '0115','" & strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu103 WHERE acpt_mth = to_char(SYSDATE, 'YYYY') || '12')"
            strSQLCollection.Add(strSQL)

            For i As Integer = 1 To 11
                strSQL = "INSERT INTO gpu103(ctdusr,ctdwks,acpt_mth,plan_pay_dat,mdfusr,mdfwks) " & _
                         "SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'),to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & _
                         i + 1 & "',2,'0') || '15','" & strUsr & "','" & strWks & "' " & _
                         "  FROM dual " & _
                         " WHERE NOT EXISTS (SELECT 'X' FROM gpu103 WHERE acpt_mth = to_char(add_months(SYSDATE,12), 'YYYY') || lpad('" & i & "',2,'0'))"
                strSQLCollection.Add(strSQL)
            Next i

            ' Next year's December pays on January 15 of the year after, which is why this
            ' statement uses add_months(SYSDATE,24).
            strSQL = "INSERT INTO gpu103(ctdusr,ctdwks,acpt_mth,plan_pay_dat,mdfusr,mdfwks) " & _
                     " SELECT '" & strUsr & "','" & strWks & "',to_char(add_months(SYSDATE,12), 'YYYY') || '12',to_char(add_months(SYSDATE,24), 'YYYY') || '0115','" & strUsr & "','" & strWks & "' " & _
                     "  FROM dual " & _
                     " WHERE NOT EXISTS (SELECT 'X' FROM gpu103 WHERE acpt_mth = to_char(add_months(SYSDATE,12), 'YYYY') || '12')"
            strSQLCollection.Add(strSQL)

            ' The statements are queued first and sent in one call, in the order they were added.
            ' Whatever ExeOracleTransaction returns is passed back unchanged.
            strMsg = ExeOracleTransaction(strSQLCollection, cnnPCPACK)

        Catch excSQL As Exception
            ' "-1" marks a failure raised inside this method, whether while building the
            ' statements or from the call itself.
            strMsg = "-1"
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        strSQLCollection = Nothing
        Return strMsg
    End Function
#End Region

#End Region

#Region "Checking Routines"

#Region "Assessories"

    ''' <summary>
    ''' Returns True when an active (actflg='A') gpu023 row has this cd_no. If the query throws,
    ''' bolStat keeps its default of False.
    ''' </summary>
    Public Function CD_NO_IsExisted(ByVal v_cd_no As String) As Boolean
        Dim oraDtRdr As OracleDataReader
        Dim bolStat As Boolean

        Try
            strSQL = "SELECT 'X' FROM gpu023 " & _
                     " WHERE actflg='A' " & _
                     "   AND cd_no='" & Replace(v_cd_no, "'", "''") & "'"
            oraDtRdr = GetOracleDataReader(strSQL, cnnPCPACK)

            ' Only the presence of a row matters. The selected constant 'X' is never read.
            If oraDtRdr.HasRows Then
                bolStat = True
            Else
                bolStat = False
            End If
            oraDtRdr.Close()
            oraDtRdr = Nothing

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        Return bolStat
    End Function

    ''' <summary>
    ''' Returns True when a non-blank tax code is already held in gpu010. Passing an empty supplier
    ''' code checks every supplier. Any other supplier code leaves out that supplier's own rows.
    ''' </summary>
    Public Function TAX_CODE_IsDuplicated(ByVal v_tax_code As String, ByVal v_splr_code As String) As Boolean
        Dim oraDtRdr As OracleDataReader
        Dim bolStat As Boolean

        Try
            Select Case v_splr_code
                Case ""
                    ' Rows whose tax_code is a single space are skipped, so they never count as
                    ' duplicates.
                    strSQL = "SELECT 'X' FROM gpu010 " & _
                             " WHERE tax_code<>' ' " & _
                             "   AND tax_code='" & Replace(v_tax_code, "'", "''") & "'"

                Case Else
                    ' Leaving out the caller's own supplier lets a supplier be saved again with
                    ' its current tax code. Example: if code T belongs only to supplier S, calling
                    ' with S returns False, while calling with any other supplier returns True.
                    strSQL = "SELECT 'X' FROM gpu010 " & _
                             " WHERE tax_code<>' ' " & _
                             "   AND tax_code='" & Replace(v_tax_code, "'", "''") & "' AND splr_code<>'" & Replace(v_splr_code, "'", "''") & "'"
            End Select

            oraDtRdr = GetOracleDataReader(strSQL, cnnPCPACK)

            If oraDtRdr.HasRows Then
                bolStat = True
            Else
                bolStat = False
            End If
            oraDtRdr.Close()
            oraDtRdr = Nothing

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        Return bolStat
    End Function

#End Region

#Region "Section Code Management"

    ''' <summary>
    ''' Returns True only when gpu003 holds an active row for the given section code. The function
    ''' name doubles as the result variable and is set to False first, so an exception leaves it
    ''' False.
    ''' </summary>
    Public Function SEC_CODE_IsExisted(ByVal sec_code As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        SEC_CODE_IsExisted = False
        Try
            strSQL = "SELECT sec_code FROM gpu003 " & _
                     " WHERE actflg='A' " & _
                     "   AND sec_code='" & Replace(sec_code, "'", "''") & "'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                SEC_CODE_IsExisted = True
            Else
                SEC_CODE_IsExisted = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Looks up the gpu502 permission row for the current user and the given section, and returns
    ''' True only when the column chosen by flg holds 'Y'. flg must be one of BDGT_FLG, PR_FLG,
    ''' PO_FLG, RN_FLG, PL_FLG or BTV_FLG. The user filter always uses strUserName rather than the
    ''' uname argument.
    ''' </summary>
    Public Function SEC_CODE_IsAccessible(ByVal uname As String, ByVal sec_code As String, ByVal flg As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        SEC_CODE_IsAccessible = False
        Try
            Select Case flg
                Case "BDGT_FLG"
                    ' BDGT_FLG and PR_FLG put the escaped values straight into the SQL text. The
                    ' other four flags use the :uname and :sec_code bind variables instead.
                    strSQL = "SELECT bdgt_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname='" & Replace(strUserName, "'", "''") & "' AND sec_code='" & Replace(sec_code, "'", "''") & "' " & _
                             "   AND bdgt_flg='Y'"

                Case "PR_FLG"
                    strSQL = "SELECT pr_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname='" & Replace(strUserName, "'", "''") & "' AND sec_code='" & Replace(sec_code, "'", "''") & "' " & _
                             "   AND pr_flg='Y'"

                Case "PO_FLG"
                    strSQL = "SELECT po_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname=:uname AND sec_code=:sec_code " & _
                             "   AND po_flg='Y'"

                Case "RN_FLG"
                    strSQL = "SELECT rn_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname=:uname AND sec_code=:sec_code " & _
                             "   AND rn_flg='Y'"

                Case "PL_FLG"
                    strSQL = "SELECT pl_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname=:uname AND sec_code=:sec_code " & _
                             "   AND pl_flg='Y'"

                Case "BTV_FLG"
                    strSQL = "SELECT btv_flg FROM gpu502 " & _
                             " WHERE actflg='A' " & _
                             "   AND uname=:uname AND sec_code=:sec_code " & _
                             "   AND btv_flg='Y'"
            End Select

            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            ' Bind parameters are added only when the text has placeholders, which limits them to
            ' the last four cases.
            If strSQL.Contains(":uname") Then
                oraCmnd.Parameters.AddWithValue(":uname", strUserName)
                oraCmnd.Parameters.AddWithValue(":sec_code", sec_code)
            End If
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                oraDtRdr.Read()
                ' The WHERE clause already demands 'Y', so any row that is read here has 'Y' in
                ' its first column.
                If oraDtRdr.Item(0) = "Y" Then
                    SEC_CODE_IsAccessible = True
                Else
                    SEC_CODE_IsAccessible = False
                End If
            Else
                SEC_CODE_IsAccessible = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

#End Region

#Region "Budget Requisition"

    ''' <summary>
    ''' Returns True when an active gpu110 requisition has this pr_no. An empty pr_type matches the
    ''' number under any type, while a non-empty one must match the type as well.
    ''' </summary>
    Public Function PR_NO_IsExisted(ByVal pr_type As String, ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsExisted = False
        Try
            If pr_type = "" Then
                strSQL = "SELECT pr_no FROM gpu110 " & _
                         " WHERE actflg='A' " & _
                         "   AND pr_no='" & Replace(pr_no, "'", "''") & "'"
            Else
                strSQL = "SELECT pr_no FROM gpu110 " & _
                         " WHERE actflg='A' " & _
                         "   AND pr_type='" & Replace(pr_type, "'", "''") & "' AND pr_no='" & Replace(pr_no, "'", "''") & "'"
            End If

            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsExisted = True
            Else
                PR_NO_IsExisted = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Returns True only when the active requisition with this type and number has qtn_stat 'QTD'.
    ''' Both arguments are always applied to the filter.
    ''' </summary>
    Public Function PR_NO_IsQuoted(ByVal pr_type As String, ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsQuoted = False
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_type='" & Replace(pr_type, "'", "''") & "' AND pr_no='" & Replace(pr_no, "'", "''") & "' " & _
                     "   AND qtn_stat='QTD'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsQuoted = True
            Else
                PR_NO_IsQuoted = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the active requisition has apv_stat 'PEND'. The result starts as True,
    ''' unlike the other status checks, and becomes False only when the query runs and finds no row.
    ''' </summary>
    Public Function PR_NO_IsPendingApproval(ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsPendingApproval = True
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_no='" & Replace(pr_no, "'", "''") & "' AND apv_stat='PEND'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsPendingApproval = True
            Else
                PR_NO_IsPendingApproval = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the active requisition has apv_stat 'APVD'. This check and the 'PEND' and
    ''' 'FAIL' checks below each test a single apv_stat value.
    ''' </summary>
    Public Function PR_NO_IsApproved(ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsApproved = False
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_no='" & Replace(pr_no, "'", "''") & "' AND apv_stat='APVD'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsApproved = True
            Else
                PR_NO_IsApproved = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the active requisition has apv_stat 'FAIL', and False otherwise or if the
    ''' query throws.
    ''' </summary>
    Public Function PR_NO_IsRejected(ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsRejected = False
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_no='" & Replace(pr_no, "'", "''") & "' AND apv_stat='FAIL'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsRejected = True
            Else
                PR_NO_IsRejected = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Counts any cvsn_stat other than 'PEND' as converted, so a 'FULL' row returns True here as
    ''' well. Under SQL comparison rules, a row whose cvsn_stat is NULL does not match.
    ''' </summary>
    Public Function PR_NO_IsConverted(ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsConverted = False
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_no='" & Replace(pr_no, "'", "''") & "' AND cvsn_stat<>'PEND'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsConverted = True
            Else
                PR_NO_IsConverted = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Narrower than PR_NO_IsConverted: only cvsn_stat 'FULL' returns True.
    ''' </summary>
    Public Function PR_NO_IsFullyConverted(ByVal pr_no As String) As Boolean
        Dim oraCmnd As OracleCommand
        Dim oraDtRdr As OracleDataReader

        PR_NO_IsFullyConverted = False
        Try
            strSQL = "SELECT pr_no FROM gpu110 " & _
                     " WHERE actflg='A' " & _
                     "   AND pr_no='" & Replace(pr_no, "'", "''") & "' AND cvsn_stat='FULL'"
            oraCmnd = New OracleCommand(strSQL, cnnPCPACK)
            oraDtRdr = oraCmnd.ExecuteReader()

            If oraDtRdr.HasRows Then
                PR_NO_IsFullyConverted = True
            Else
                PR_NO_IsFullyConverted = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraCmnd = Nothing
        oraDtRdr = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the current user has pr_flg 'Y' in gpu502 for the section that raised the
    ''' active requisition. The requisition's rqst_sec is joined to the permission row's sec_code.
    ''' </summary>
    Public Function GPU_PR_NO_IsAccessible(ByVal v_pr_no As String) As Boolean
        Dim oraDtRdr As OracleDataReader = Nothing

        GPU_PR_NO_IsAccessible = False
        Try
            ' The gpu502 row is not filtered on actflg here, unlike the query in
            ' SEC_CODE_IsAccessible.
            strSQL = "SELECT 'X' FROM gpu110 t1, gpu502 t2 " & _
                     " WHERE t1.rqst_sec = t2.sec_code " & _
                     "   AND t1.actflg = 'A' AND t1.pr_no = '" & Replace(v_pr_no, "'", "''") & "' " & _
                     "   AND t2.uname = '" & Replace(strUserName, "'", "''") & "' AND t2.pr_flg = 'Y'"
            oraDtRdr = GetOracleDataReader(strSQL, cnnPCPACK)

            If oraDtRdr.HasRows Then
                GPU_PR_NO_IsAccessible = True
            Else
                GPU_PR_NO_IsAccessible = False
            End If
            oraDtRdr.Close()

        Catch excSQL As Exception
            GPU_PR_NO_IsAccessible = False
            ' The reader starts as Nothing, so this test avoids calling Close when the exception
            ' came before a reader was returned.
            If Not oraDtRdr Is Nothing Then oraDtRdr.Close()
            MsgBox(excSQL.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraDtRdr = Nothing
    End Function

#End Region

#End Region

End Module
