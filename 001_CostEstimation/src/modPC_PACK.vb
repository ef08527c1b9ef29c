' Holds program-wide settings and a set of lookup checks against Oracle tables on the shared
' cnnPCPACK connection. Each check overwrites the module-level strSQL, doubles single quotes in
' text arguments so they stay inside the SQL literal, and opens a reader on that SQL. It then
' decides from HasRows or from the first column of the first row, and closes the reader. On any
' exception it shows the exception text in a critical message box and returns whatever default was
' assigned before the Try, so each caller gets a fixed fallback rather than an error.
' MTOCQIsMatched and FNoIsDuplicated read s910 rows filed under the current strUserName, so they
' only give a meaningful answer after that user's rows are in s910.
Imports System.Data.OracleClient

Partial Public Module modPC_PACK
    ''' <summary>
    ''' Start as Nothing, not an empty string, until other code assigns them; callers reading them
    ''' earlier must handle Nothing.
    ''' </summary>
    Public g_strPCPACKF_FIRST_SHIFT_START_TIME As String
    Public g_strPCPACKF_LAST_SHIFT_END_TIME As String
    ''' <summary>
    ''' Public module fields, so any code in the program can read or overwrite them; the numbers
    ''' here are only the values they hold at start-up.
    ''' </summary>
    Public intWidth_UNAME As Integer = 50
    Public intWidth_ddmmyyyy As Integer = 75
    Public intWidth_hhmmss As Integer = 70
    Public intWidth_QTY As Integer = 30
    Public intWidth_AMOUNT As Integer = 80
    Public intWidth_ACTFLG As Integer = 50
    Public intWidth_ADD As Integer = 200
    Public intWidth_TEL As Integer = 70
    Public intWidth_FAX As Integer = 70
    Public intWidth_CONTACT As Integer = 200
    Public intWidth_DESC As Integer = 200
    Public intWidth_MTOCD As Integer = 100
    Public intWidth_MTONAM As Integer = 100
    Public intWidth_MODEL_CODE As Integer = 100
    Public intWidth_TYPE_CODE As Integer = 50
    Public intWidth_OPTION_CODE As Integer = 50
    Public intWidth_MODEL_CODE_S As Integer = 100
    Public intWidth_MODEL_NAME_S As Integer = 100
    Public intWidth_MODEL_CODE_W As Integer = 70
    Public intWidth_MODEL_NAME_W As Integer = 70
    Public intWidth_COLOR_CODE As Integer = 70
    Public intWidth_COLOR_NAME As Integer = 150
    Public intWidth_F_HEADER As Integer = 100
    Public intWidth_E_HEADER As Integer = 70
    Public intWidth_F_NO As Integer = 60
    Public intWidth_E_NO As Integer = 60
    Public intWidth_DEALER_CODE As Integer = 50
    Public intWidth_SHORT_NAME As Integer = 150
    Public intWidth_MFG_CODE As Integer = 100
    Public intWidth_MFG_NAME As Integer = 100
    Public intWidth_MFG_PART_NO As Integer = 100
    Public intWidth_SWP_CODE As Integer = 30
    Public intWidth_PIC_CODE As Integer = 50
    Public intWidth_BANK_CODE As Integer = 100
    Public intWidth_BANK_NAME As Integer = 100
    Public intWidth_WH_CODE As Integer = 70
    Public intWidth_WH_NAME As Integer = 100
    Public intWidth_TERRITORY_CODE As Integer = 100
    Public intWidth_TERRITORY_NAME As Integer = 100
    Public intWidth_TRANS_WAY As Integer = 60
    Public intWidth_TRANS_CODE As Integer = 100
    Public intWidth_TRANS_NAME As Integer = 100
    Public intWidth_PLATE_NO As Integer = 80
    Public intWidth_INV_DISP As Integer = 100
    Public intWidth_PLAN_MTH As Integer = 100
    Public intWidth_EXC_CODE As Integer = 30
    Public intWidth_DELIVERY_NO As Integer = 90
    Public intWidth_CONT_NO As Integer = 90
    Public intWidth_RMRK As Integer = 200
    Public intWidth_CLAIM_NO As Integer = 80
    Public intWidth_CUS_ID As Integer = 100
    Public intWidth_CUS_NAME As Integer = 150
    Public intWidth_D_NAME As Integer = 50
    Public intWidth_P_NAME As Integer = 50
    Public intWidth_PART_NO As Integer = 100
    Public intWidth_PART_NAME_E As Integer = 250
    Public intWidth_PART_NAME_V As Integer = 250
    Public intWidth_PART_VENDOR As Integer = 50
    Public intWidth_INV_NO As Integer = 50
    Public intWidth_MENU_ID As Integer = 100
    Public intWidth_MENU_NAME As Integer = 300
    Public intWidth_DCODE As Integer = 50
    Public intWidth_DCODE_DESC_E As Integer = 300
    Public intWidth_DCODE_DESC_V As Integer = 300
    ''' <summary>
    ''' Plain public defaults with no logic attached here; any other code may replace them at run
    ''' time.
    ''' </summary>
    Public dblPartRate As Double = 8
    Public dblLabourRate As Double = 50000
    Public intWidth_REPLY_CODE As Integer = 50
    Public intWidth_REPLY_CODE_DESC_E As Integer = 300
    Public intWidth_REPLY_CODE_DESC_V As Integer = 300
    Public strFTPDir_ItemImage As String = ""
    Public strFTPDir_ContractFile As String = ""
    Public strFTPDir_SupplierFile As String = ""
    Public strFTPDir_SupplierDAFile As String = ""
    Public strBTV_CHECKED_BY As String = ""
    Public strBTV_FINANCED_BY As String = ""
    Public strBTV_AUTHORIZED_BY As String = ""
    ''' <summary>
    ''' Settings used elsewhere in the program; only their initial values are set here, and nothing
    ''' in this module reads them.
    ''' </summary>
    Public g_blnREC_NTF_EML_GPU As Boolean = True
    Public g_strBTV_NO2_MODE As String = "SYS"
    Public g_strBTV_APD_FROM As String = "00000000"
    Public g_strAllowMultipleAccountPerItem As String = "N"
    ''' <summary>
    ''' No initializer, so both start at zero until assigned.
    ''' </summary>
    Public g_decPRICE_UP_MAX_PCT As Decimal
    Public g_decPRICE_UP_MAX_VAL As Decimal
    Public g_strFindText As String = ""
    Public g_strFindScope As String = "1"
    Public blnExcelVisible As Boolean = True
    Public strMailServer As String = ""
    Public blnReport As Boolean = False
    Public intMaxVisibleRows As Integer = 100
    Public intMaxInactiveDays As Integer = 30
    Public intInformDays As Integer = 5
    ''' <summary>
    ''' The minimum and maximum are separate fields, and nothing here checks that the minimum stays
    ''' at or below the maximum.
    ''' </summary>
    Public g_intMinMonthsToKeepAccessLog As Integer = 1
    Public g_intMaxMonthsToKeepAccessLog As Integer = 12
    Public g_strOPE_E_TIM As String = "060959"
    Public g_strS_STOCKIN_MODE As String = "MANUAL"

    ''' <summary>
    ''' True when c003 has at least one row for the dealer code, with no actflg filter, so inactive
    ''' dealers count as existing; an exception yields False.
    ''' </summary>
    Public Function DEALER_CODE_IsExisted(ByVal v_dealer_code As String) As Boolean
        'Created date: 2010-04-19

        DEALER_CODE_IsExisted = False

        Try
            ' The code is matched exactly as given, with no trimming, so a value with stray spaces
            ' will not match.
            strSQL = "SELECT dealer_code FROM c003 WHERE dealer_code='" & Replace(v_dealer_code, "'", "''") & "'"
            Dim oraReader As OracleDataReader = GetOracleDataReader(strSQL, cnnPCPACK)

            If oraReader.HasRows = True Then
                DEALER_CODE_IsExisted = True
            Else
                DEALER_CODE_IsExisted = False
            End If

            oraReader.Close()
            oraReader = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Starts as True, so a failed query reports the invoice as already used; that makes the error
    ''' path block further use rather than allow it.
    ''' </summary>
    Public Function PCPACKS_InvoiceHasBeenUsed(ByVal v_inv_sn As String, ByVal v_inv_no As String) As Boolean
        'Created date: 2010-02-02

        PCPACKS_InvoiceHasBeenUsed = True

        Try
            ' UNION ALL over s103 and s104 means a match in either table is enough; the
            ' combination is found only when both inv_sn and inv_no match on the same row.
            strSQL = "SELECT 'X' FROM s103 WHERE inv_sn='" & Replace(v_inv_sn, "'", "''") & "' AND inv_no='" & Replace(v_inv_no, "'", "''") & "' UNION ALL SELECT 'X' FROM s104 WHERE inv_sn='" & Replace(v_inv_sn, "'", "''") & "' AND inv_no='" & Replace(v_inv_no, "'", "''") & "'"
            Dim oraReader As OracleDataReader = GetOracleDataReader(strSQL, cnnPCPACK)

            If oraReader.HasRows = True Then
                PCPACKS_InvoiceHasBeenUsed = True
            Else
                PCPACKS_InvoiceHasBeenUsed = False
            End If

            oraReader.Close()
            oraReader = Nothing

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    ''' <summary>
    ''' Only active rows (actflg 'A') count, unlike GetTypeOfDeliveryNo and DeliveryNoIsPermitted,
    ''' which see every row.
    ''' </summary>
    Public Function DeliveryNoIsExisted(ByVal delivery_no As String) As Boolean
        'Created date: 2008-10-11

        DeliveryNoIsExisted = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT delivery_no FROM s103 WHERE actflg='A' AND delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                DeliveryNoIsExisted = True
            Else
                DeliveryNoIsExisted = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Allowed when the delivery's dealer appears in c003_1 for the current strUserName with
    ''' swp_code 'S'; the s103 row itself is not filtered on actflg.
    ''' </summary>
    Public Function DeliveryNoIsPermitted(ByVal delivery_no As String) As Boolean
        'Created date: 2010-04-26

        DeliveryNoIsPermitted = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            ' The current user is read from strUserName at call time, so the answer changes if
            ' that field is reassigned.
            strSQL = "SELECT 'X' FROM s103 WHERE delivery_no = '" & Replace(delivery_no, "'", "''") & "' AND dealer_code IN (SELECT dealer_code FROM c003_1 WHERE swp_code = 'S' AND uname = '" & Replace(strUserName, "'", "''") & "')"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                DeliveryNoIsPermitted = True
            Else
                DeliveryNoIsPermitted = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Existence is tested in s201 against active rows only, whereas ContNoIsArrived reads s201
    ''' without that filter.
    ''' </summary>
    Public Function ContNoIsExisted(ByVal cont_no As String) As Boolean
        'Created date: 2008-12-06

        ContNoIsExisted = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT cont_no FROM s201 WHERE actflg='A' AND cont_no='" & Replace(cont_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                ContNoIsExisted = True
            Else
                ContNoIsExisted = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Only the first returned row is read; a delivery number that is missing or inactive is
    ''' treated the same as one not yet invoiced.
    ''' </summary>
    Public Function DeliveryNoIsInstructed(ByVal delivery_no As String) As Boolean
        'Created date: 2008-10-14

        DeliveryNoIsInstructed = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT inv_dat FROM s103 WHERE actflg='A' AND delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                'Delivery_no has been instructed
                oraReader.Read()

                ' The column value is compared with the string as returned, so the comparison
                ' relies on inv_dat being stored as text.
                If oraReader(0) = "00000000" Then
                    'Inv_dat = '00000000' => has NOT been invoiced yet => Still can be modified
                    DeliveryNoIsInstructed = False
                Else
                    'Inv_dat <> '00000000' => has been invoiced
                    DeliveryNoIsInstructed = True
                End If
            Else
                DeliveryNoIsInstructed = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' The result is inverted: False means an active header with apv_flg 'A' is joined by plan_cd
    ''' to an active detail row for this delivery; no such pair, or an error, gives True.
    ''' </summary>
    Public Function DeliveryNoIsNotApproved(ByVal delivery_no As String) As Boolean
        'Created date: 2010-03-17

        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        DeliveryNoIsNotApproved = True

        Try
            ' All three conditions must hold at once: header active, header approved, detail
            ' active. An approved header whose detail row is inactive does not count.
            strSQL = "select t2.delivery_no from s_sa_header t1, s_sa_detail t2 where t1.actflg='A' and t1.apv_flg='A'  and t2.actflg='A' and t1.plan_cd=t2.plan_cd and t2.delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                DeliveryNoIsNotApproved = False
            Else
                DeliveryNoIsNotApproved = True
            End If

            oraReader.Close()

        Catch ex As Exception
            ' Set again here as well as at the start, so an error always reads as not approved
            ' even if the value was changed inside the Try.
            DeliveryNoIsNotApproved = True
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Paid only when the first active row has paid_flg exactly 'Y'; any other value, a missing row
    ''' or an error gives False.
    ''' </summary>
    Public Function DeliveryNoIsPaid(ByVal delivery_no As String) As Boolean
        'Created date: 2008-01-10

        DeliveryNoIsPaid = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT paid_flg FROM s103 WHERE actflg='A' AND delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                'Delivery_no has been instructed
                oraReader.Read()

                If oraReader(0) = "Y" Then
                    'Paid_flg = 'Y' => has been paid
                    DeliveryNoIsPaid = True
                Else
                    DeliveryNoIsPaid = False
                End If
            Else
                DeliveryNoIsPaid = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Anything other than 'W' in apv_flg counts as approved, so an empty or unexpected flag also
    ''' returns True; no active row, or an error, leaves False.
    ''' </summary>
    Public Function DeliveryNoIsApproved(ByVal delivery_no As String) As Boolean
        'Created date: 2010-04-22

        DeliveryNoIsApproved = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT apv_flg FROM s103 WHERE actflg='A' AND delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                'Delivery_no has been instructed
                oraReader.Read()

                If oraReader(0) = "W" Then
                    DeliveryNoIsApproved = False
                Else
                    DeliveryNoIsApproved = True
                End If
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Reads s201 without an actflg filter, so an inactive container can still report as arrived;
    ''' no row gives False.
    ''' </summary>
    Public Function ContNoIsArrived(ByVal cont_no As String) As Boolean
        'Created date: 2008-12-06

        ContNoIsArrived = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT arr_dat FROM s201 WHERE cont_no='" & Replace(cont_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                oraReader.Read()

                If oraReader(0) = "00000000" Then
                    'Arr_dat = '00000000' => still going to arrive => Still can be modified
                    ContNoIsArrived = False
                Else
                    'Arr_dat <> '00000000' => has been arrived
                    ContNoIsArrived = True
                End If
            Else
                ContNoIsArrived = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Returns one of three outcomes: an empty string when nothing was found, a user-facing message
    ''' when at least one price row fails the check, and "-1" when the query raised an error.
    ''' Callers must tell these apart by value.
    ''' </summary>
    Public Function DeliveryNoHasInconsistency(ByVal v_delivery_no As String) As String
        'Created Date: 2010-12-03

        DeliveryNoHasInconsistency = ""
        Dim oraReader As OracleDataReader

        Try
            ' Only deliveries whose s103 exc_code is D, X, N or H are checked. A joined s105 row
            ' is flagged unless net, vat and price are all above zero; for example net 100, vat
            ' 10, price 0 fails, so the message is returned.
            strSQL = "SELECT 'X' FROM s103 t1, s105 t2 WHERE t1.delivery_no = t2.delivery_no AND t1.exc_code IN ('D','X','N','H') AND t1.delivery_no = '" & Replace(v_delivery_no, "'", "''") & "' AND NOT (t2.net > 0 AND t2.vat > 0 AND t2.price > 0)"
            oraReader = GetOracleDataReader(strSQL, cnnPCPACK)

            If oraReader.HasRows Then
                ' The caller receives this message text itself, not a flag, so any change to the
                ' text reaches the user directly.
                DeliveryNoHasInconsistency = "Phát hiện bất thường trong số phiếu giao hàng: giá bán xe trên hóa đơn <=0. Hệ thống không cho phép in hóa đơn."
            End If

            oraReader.Close()
        Catch ex As Exception
            DeliveryNoHasInconsistency = "-1"
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Follows the same pattern as DeliveryNoIsInstructed but on dlv_dat: only the first active row
    ''' is read, and no row means not delivered.
    ''' </summary>
    Public Function DeliveryNoIsDelivered(ByVal delivery_no As String) As Boolean
        'Created date: 2008-12-07

        DeliveryNoIsDelivered = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT dlv_dat FROM s103 WHERE actflg='A' AND delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                'Delivery_no has been instructed
                oraReader.Read()

                If oraReader(0) = "00000000" Then
                    'Dlv_dat = '00000000' => has NOT been delivered yet => Still can be modified
                    DeliveryNoIsDelivered = False
                Else
                    'Dlv_dat <> '00000000' => has been delivered
                    DeliveryNoIsDelivered = True
                End If
            Else
                DeliveryNoIsDelivered = False
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' True only when an active s101 row matches the warehouse, f_header and f_no and has stat_code
    ''' '60'; the same f_no in another warehouse or with another status gives False.
    ''' </summary>
    Public Function FNoIsInStock(ByVal wh_code As String, ByVal f_header As String, ByVal f_no As Integer) As Boolean
        'Created date: 2008-10-22

        FNoIsInStock = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            ' f_no is an Integer and is appended directly as a number, so only the text arguments
            ' need their quotes doubled.
            strSQL = "SELECT 'X' FROM s101 WHERE f_header='" & Replace(f_header, "'", "''") & "' AND f_no=" & f_no & " AND actflg='A' AND wh_code='" & Replace(wh_code, "'", "''") & "' AND stat_code='60'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = False Then
                FNoIsInStock = False
            Else
                FNoIsInStock = True
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Looks in s101 and s102 together, so a match in either table counts, and needs an active row
    ''' with stat_code '80'.
    ''' </summary>
    Public Function FNoIsDelivered(ByVal delivery_type As String, ByVal f_header As String, ByVal f_no As Integer) As Boolean
        'Created date: 2008-12-08

        FNoIsDelivered = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            ' The delivery type must appear between two hyphens in delivery_no; for example type
            ' "X" matches "AB-X-001" but not "ABX001" or "AB-X".
            strSQL = "SELECT 'X' FROM (SELECT actflg,f_header,f_no,stat_code,delivery_no FROM s101 UNION ALL SELECT actflg,f_header,f_no,stat_code,delivery_no FROM s102) WHERE f_header='" & Replace(f_header, "'", "''") & "' AND f_no=" & f_no & " AND actflg='A' AND stat_code='80' AND delivery_no LIKE '%-" & Replace(delivery_type, "'", "''") & "-%'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = False Then
                FNoIsDelivered = False
            Else
                FNoIsDelivered = True
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraReader = Nothing
        comSQL = Nothing
    End Function

    ''' <summary>
    ''' Returns exc_code from the first s103 row for the delivery regardless of actflg, or an empty
    ''' string when there is no row or on error.
    ''' </summary>
    Public Function GetTypeOfDeliveryNo(ByVal delivery_no As String) As String
        'Created date: 2009-03-16

        GetTypeOfDeliveryNo = ""
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT exc_code FROM s103 WHERE delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                oraReader.Read()
                GetTypeOfDeliveryNo = oraReader("EXC_CODE")
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Compares the delivery's total s105 price with the dealer's s301 balance1 plus a fixed
    ''' margin. A missing row or NULL on either side counts as 0.
    ''' </summary>
    Public Function InvoiceAmtIsLessThanBalance1(ByVal delivery_no As String) As Boolean
        'Created Date: 2009-08-15

        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader
        Dim lngBalance1 As Long, lngInvoiceAmt As Long
        Dim lngSafeMargin As Long = 1000000 ' VND 1,000,000

        InvoiceAmtIsLessThanBalance1 = False

        Try
            strSQL = "SELECT SUM(price) FROM s105 WHERE delivery_no='" & Replace(delivery_no, "'", "''") & "'"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows Then
                oraReader.Read()
                If Not IsDBNull(oraReader(0)) Then
                    lngInvoiceAmt = oraReader(0)
                Else
                    lngInvoiceAmt = 0
                End If
            Else
                lngInvoiceAmt = 0
            End If

            oraReader.Close()

            ' The dealer is found through a subquery on s103; if no s103 row matches, no balance
            ' row is returned and balance1 becomes 0.
            strSQL = "SELECT balance1 FROM s301 WHERE dealer_code=(SELECT dealer_code FROM s103 WHERE delivery_no='" & Replace(delivery_no, "'", "''") & "')"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows Then
                oraReader.Read()
                If Not IsDBNull(oraReader(0)) Then
                    lngBalance1 = oraReader(0)
                Else
                    lngBalance1 = 0
                End If
            Else
                lngBalance1 = 0
            End If

            oraReader.Close()

            ' The comparison is strict. With balance1 = 5,000,000, an invoice of 5,800,000 gives
            ' 5,800,000 < 6,000,000, so True; an invoice of exactly 6,000,000 gives False.
            If lngInvoiceAmt < lngBalance1 + lngSafeMargin Then
                InvoiceAmtIsLessThanBalance1 = True
            Else
                InvoiceAmtIsLessThanBalance1 = False
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Builds two strings, one from the user's s910 rows and one from the delivery's s105 rows,
    ''' each as model, type, option and color codes plus a number per line. It returns True only
    ''' when the two strings are identical.
    ''' </summary>
    Public Function MTOCQIsMatched(ByVal delivery_no As String) As Boolean
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader
        Dim strQuantityFromFNo As String = ""
        Dim strQuantityFromDelivery As String = ""

        MTOCQIsMatched = False

        Try
            ' Each group gives its four codes followed by its row count. For example, two s910
            ' rows with codes A, B, C, D produce "ABCD2", which must line up with an s105 row for
            ' A, B, C, D with qty 2.
            strSQL = "SELECT model_code || type_code || option_code || color_code || COUNT(*) FROM s910 WHERE uname='" & Replace(strUserName, "'", "''") & "' GROUP BY model_code, type_code, option_code, color_code ORDER BY model_code, type_code, option_code, color_code"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader
            ' Parts are appended with no separator, in ORDER BY order; both queries sort on the
            ' same four columns so matching groups land in the same positions.
            While oraReader.Read
                strQuantityFromFNo = strQuantityFromFNo & oraReader(0)
            End While
            oraReader.Close()

            ' qty is taken per s105 row and not summed, so this side is compared row by row
            ' against the grouped counts from s910.
            strSQL = "SELECT model_code || type_code || option_code || color_code || qty FROM s105 WHERE delivery_no='" & Replace(delivery_no, "'", "''") & "' ORDER BY model_code, type_code, option_code, color_code"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader
            While oraReader.Read
                strQuantityFromDelivery = strQuantityFromDelivery & oraReader(0)
            End While
            oraReader.Close()

            ' When the user has no s910 rows and the delivery has no s105 rows, both strings are
            ' empty and the result is True.
            If strQuantityFromFNo = strQuantityFromDelivery Then
                MTOCQIsMatched = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        oraReader = Nothing
        comSQL = Nothing
    End Function

    ''' <summary>
    ''' True when the current user already has an s910 row with this f_header and f_no; rows filed
    ''' under other users are not considered.
    ''' </summary>
    Public Function FNoIsDuplicated(ByVal f_header As String, ByVal f_no As Integer) As Boolean
        'Created date: 2008-10-23

        FNoIsDuplicated = False
        Dim comSQL As OracleCommand
        Dim oraReader As OracleDataReader

        Try
            strSQL = "SELECT 'X' FROM s910 WHERE UNAME='" & Replace(strUserName, "'", "''") & "' AND F_HEADER='" & Replace(f_header, "'", "''") & "' AND F_NO=" & f_no & ""
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            oraReader = comSQL.ExecuteReader

            If oraReader.HasRows = True Then
                FNoIsDuplicated = True
            End If

            oraReader.Close()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
        oraReader = Nothing
    End Function

    ''' <summary>
    ''' Inserts one s500 row holding the four values as given. A failure only shows the message box,
    ''' and the caller is not told the log was not written.
    ''' </summary>
    Public Sub ExecutionLog(ByVal pgmusr As String, ByVal pgmwks As String, ByVal pgm_name As String, ByVal s_e As String)
        'Created date: 2008-10-12

        Dim comSQL As OracleCommand

        Try
            ' No commit or transaction appears here, so whether the row persists depends on how
            ' cnnPCPACK is set up.
            strSQL = "INSERT INTO s500(pgmusr,pgmwks,pgm_name,s_e) VALUES('" & Replace(pgmusr, "'", "''") & "','" & Replace(pgmwks, "'", "''") & "','" & Replace(pgm_name, "'", "''") & "','" & Replace(s_e, "'", "''") & "')"
            comSQL = New OracleCommand(strSQL, cnnPCPACK)
            comSQL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        comSQL = Nothing
    End Sub

End Module
