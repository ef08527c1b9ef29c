' Answers yes/no and lookup questions about purchasing records (receiving-note items, currency,
' supplier, unit, invoice-type and item codes, purchase-request lines and supplier invoices) by
' running one Oracle SELECT per call against the shared cnnPCPACK connection. Every function
' writes its query into the module-level strSQL and embeds each argument as a quoted literal with
' its single quotes doubled. Most functions decide their answer only from whether the reader has
' any rows; a few read the first column of the first row instead. The result is preset before the
' Try, so when the query throws, the error is shown in a critical MsgBox and that preset value is
' returned, and callers cannot tell a failure from a real answer. Because strSQL is shared, it
' holds only the text of the last query issued, and the OracleCommand calls need cnnPCPACK to be
' open already.
Imports System.Data.OracleClient
Partial Public Module modPC_PACK


#Region "Chức năng chung"

#Region "RN_ITEM_IsDelivered"
    ''' <summary>
    ''' Returns True when at least one active gpu115 line for this receiving note and item, joined
    ''' to its gpu114 header by rn_no, has dlv_stat 'DLVD'. Only t1.actflg is tested, so the
    ''' header's own active flag does not affect the answer.
    ''' </summary>
    Public Function RN_ITEM_IsDelivered(ByVal rn_type As String, ByVal rn_no As String, ByVal item_code As String) As Boolean
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader
        RN_ITEM_IsDelivered = False

        Try
            ' VB's = treats Nothing as equal to "", so a Nothing rn_type also takes this branch,
            ' which drops the rn_type condition and matches a note of any type.
            If rn_type = "" Then
                ' Each argument goes inside a quoted SQL literal after doubling its single quotes,
                ' so an input of O'B becomes 'O''B' and is compared as that exact text.
                strSQL = "SELECT item_code " & _
                            "FROM gpu115 t1,gpu114 t2 " & _
                            "WHERE t1.rn_no=t2.rn_no AND t1.actflg='A' AND t1.rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND t1.dlv_stat='DLVD'"
            Else
                strSQL = "SELECT item_code " & _
                           "FROM gpu115 t1,gpu114 t2 " & _
                           "WHERE t1.rn_no=t2.rn_no AND t1.actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND t1.rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND t1.dlv_stat='DLVD'"
            End If
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            ' Only existence matters here. HasRows is checked and no row is read, so several
            ' matching lines give the same True as one.
            If dR.HasRows Then
                RN_ITEM_IsDelivered = True
            Else
                RN_ITEM_IsDelivered = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "RN_ITEM_IsPaymentClosed"
    ''' <summary>
    ''' Same join, flags and rn_type handling as RN_ITEM_IsDelivered, but an item counts as closed
    ''' when a matching active line has pl_stat 'PAID'. ITEM_CODE_IsPaymentClosed below decides from
    ''' pl_dat instead and ignores rn_type.
    ''' </summary>
    Public Function RN_ITEM_IsPaymentClosed(ByVal rn_type As String, ByVal rn_no As String, ByVal item_code As String) As Boolean
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader
        RN_ITEM_IsPaymentClosed = False

        Try
            If rn_type = "" Then
                strSQL = "SELECT item_code " & _
                            "FROM gpu115 t1,gpu114 t2 " & _
                            "WHERE t1.rn_no=t2.rn_no AND t1.actflg='A' AND t1.rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND t1.pl_stat='PAID'"
            Else
                strSQL = "SELECT item_code " & _
                          "FROM gpu115 t1,gpu114 t2 " & _
                          "WHERE t1.rn_no=t2.rn_no AND t1.actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND t1.rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND t1.pl_stat='PAID'"
            End If
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                RN_ITEM_IsPaymentClosed = True
            Else
                RN_ITEM_IsPaymentClosed = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "cur_code_IsExisted"
    '   Purpose : Kiểm tra xem mã tiền tệ có tồn tại ko
    Public Function CUR_CODE_IsExisted(ByVal cur_code As String) As Boolean
        ' True only for a currency code that has an active row in gpu002. An unknown code, an
        ' inactive code or a query error all give False.
        CUR_CODE_IsExisted = False
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT cur_code " & _
                        "FROM gpu002 " & _
                        "WHERE actflg='A' AND cur_code='" & Replace(cur_code, "'", "''") & "'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                CUR_CODE_IsExisted = True
            Else
                CUR_CODE_IsExisted = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "SPLR_CODE_IsExisted"
    '   Purpose : Kiểm tra xem mã nhà cung cấp có tồn tại ko
    Public Function SPLR_CODE_IsExisted(ByVal splr_code As String) As Boolean
        ' True only for a supplier code with an active gpu010 row. On any error the preset False
        ' is returned after the message box.
        Dim cmd As OracleCommand
        SPLR_CODE_IsExisted = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT splr_code " & _
                        "FROM gpu010 " & _
                        "WHERE actflg='A' AND splr_code='" & Replace(splr_code, "'", "''") & "'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                SPLR_CODE_IsExisted = True
            Else
                SPLR_CODE_IsExisted = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "UOM_CODE_IsExisted"
    '   Purpose : Kiểm tra xem mã đơn vị tính có tồn tại ko
    Public Function UOM_CODE_IsExisted(ByVal v_uom_code As String) As Boolean
        ' Selects the constant 'X' because only the presence of an active gpu001 row for the unit
        ' code matters. The reader comes from GetOracleDataReader rather than a locally built
        ' OracleCommand.
        UOM_CODE_IsExisted = False
        Dim dtReader As OracleDataReader
        Try
            strSQL = "SELECT 'X' FROM gpu001 WHERE actflg='A' AND uom_code='" & Replace(v_uom_code, "'", "''") & "'"
            dtReader = GetOracleDataReader(strSQL, cnnPCPACK)
            If dtReader.HasRows Then
                UOM_CODE_IsExisted = True
            Else
                UOM_CODE_IsExisted = False
            End If
            dtReader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        dtReader = Nothing
    End Function
#End Region

#Region "INV_TYPE_IsExisted"
    '   Purpose : Kiểm tra xem mã loại HĐ có tồn tại ko
    Public Function INV_TYPE_IsExisted(ByVal v_inv_type As String) As Boolean
        INV_TYPE_IsExisted = False
        Dim dtReader As OracleDataReader
        Try
            ' 'USER' is quoted, so sys_user is compared with that fixed text and not with the
            ' Oracle session user. Only invoice types stored under that value are found.
            strSQL = "SELECT 'X' FROM gpu022 WHERE actflg='A' AND sys_user='USER' AND inv_type='" & Replace(v_inv_type, "'", "''") & "'"
            dtReader = GetOracleDataReader(strSQL, cnnPCPACK)
            If dtReader.HasRows Then
                INV_TYPE_IsExisted = True
            Else
                INV_TYPE_IsExisted = False
            End If
            dtReader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        dtReader = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsExisted"
    '   Purpose : Kiểm tra xem mã đối tượng có tồn tại ko
    Public Function ITEM_CODE_IsExisted(ByVal item_code As String) As Boolean
        ' Matches any active gpu014 row for the item, whatever its pr_flg or regular_flg. The next
        ' two functions narrow this same query step by step.
        Dim cmd As OracleCommand
        ITEM_CODE_IsExisted = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu014 " & _
                    "WHERE actflg='A' AND item_code='" & Replace(item_code, "'", "''") & "'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsExisted = True
            Else
                ITEM_CODE_IsExisted = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsContinued"
    '   Purpose : Kiểm tra xem mã đối tượng có đang sử dụng không
    Public Function ITEM_CODE_IsContinued(ByVal item_code As String) As Boolean
        ' Adds pr_flg='Y' to the existence query, so a True here implies ITEM_CODE_IsExisted is
        ' also True for the same code.
        Dim cmd As OracleCommand
        ITEM_CODE_IsContinued = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu014 " & _
                    "WHERE actflg='A' AND item_code='" & Replace(item_code, "'", "''") & "' AND pr_flg='Y'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsContinued = True
            Else
                ITEM_CODE_IsContinued = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsRegular"
    '   Purpose : Kiểm tra xem mã vật tư có thuộc mặt hàng quản lý thường xuyên ko
    Public Function ITEM_CODE_IsRegular(ByVal item_code As String) As Boolean
        ' Requires both pr_flg='Y' and regular_flg='Y', so an item with regular_flg 'Y' but any
        ' other pr_flg still returns False.
        Dim cmd As OracleCommand
        ITEM_CODE_IsRegular = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu014 " & _
                    "WHERE actflg='A' AND item_code='" & Replace(item_code, "'", "''") & "' AND pr_flg='Y' AND regular_flg='Y'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsRegular = True
            Else
                ITEM_CODE_IsRegular = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsRegularInSection"
    ''' <summary>
    ''' Checks the section/item pairing in gpu016, not the item's flags in gpu014, so it can be True
    ''' for an item that ITEM_CODE_IsRegular rejects. With no access modifier, the module member
    ''' defaults to Public.
    ''' </summary>
    Function ITEM_CODE_IsRegularInSection(ByVal v_sec_code As String, ByVal v_item_code As String) As Boolean
        ITEM_CODE_IsRegularInSection = False
        Dim dtReader As OracleDataReader
        Try
            strSQL = "SELECT item_code FROM gpu016 WHERE actflg='A' AND sec_code='" & Replace(v_sec_code, "'", "''") & "' AND item_code='" & Replace(v_item_code, "'", "''") & "'"
            dtReader = GetOracleDataReader(strSQL, cnnPCPACK)
            If dtReader.HasRows Then
                ITEM_CODE_IsRegularInSection = True
            Else
                ITEM_CODE_IsRegularInSection = False
            End If
            dtReader.Close()
            ' The reference is cleared only on the success path. When an error occurs, the catch
            ' shows the message and the preset False is returned.
            dtReader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
#End Region

#Region "ITEM_CODE_IsApproved"
    '   Purpose : Kiểm tra xem mã đối tượng có được duyệt chưa
    Public Function ITEM_CODE_IsApproved(ByVal pr_no As String, ByVal item_code As String, ByVal rqst_dlv_dat As String, ByVal acpt_loc As String) As Boolean
        ' A purchase-request line is identified by four values: pr_no, item_code, rqst_dlv_dat and
        ' acpt_loc. rqst_dlv_dat is passed as text and compared as a quoted literal, so it has to
        ' be in the form the column comparison expects. True needs an active row with apv_stat
        ' 'APVD'.
        Dim cmd As OracleCommand
        ITEM_CODE_IsApproved = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu111 " & _
                    "WHERE actflg='A' AND pr_no='" & Replace(pr_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND rqst_dlv_dat='" & Replace(rqst_dlv_dat, "'", "''") & "' AND acpt_loc='" & Replace(acpt_loc, "'", "''") & "' AND apv_stat='APVD'"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsApproved = True
            Else
                ITEM_CODE_IsApproved = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsConverted"
    '   Purpose : Kiểm tra xem mã đối tượng đã được chuyển thành PO chưa
    Public Function ITEM_CODE_IsConverted(ByVal pr_no As String, ByVal item_code As String, ByVal rqst_dlv_dat As String, ByVal acpt_loc As String) As Boolean
        ' Uses the same four-part key as ITEM_CODE_IsApproved and requires apv_stat 'APVD'
        ' together with cvsn_stat 'CVTD'. A True here therefore implies ITEM_CODE_IsApproved is
        ' True for the same arguments, while an approved but unconverted line gives False.
        Dim cmd As OracleCommand
        ITEM_CODE_IsConverted = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu111 " & _
                    "WHERE actflg='A' AND pr_no='" & Replace(pr_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND rqst_dlv_dat='" & Replace(rqst_dlv_dat, "'", "''") & "' AND acpt_loc='" & Replace(acpt_loc, "'", "''") & "' AND apv_stat='APVD' AND cvsn_stat='CVTD'"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsConverted = True
            Else
                ITEM_CODE_IsConverted = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "ITEM_CODE_IsInvoiced"
    '   Purpose : Kiểm tra xem mã đối tượng đã được invoiced hay chưa
    Public Function ITEM_CODE_IsInvoiced(ByVal rn_no As String, ByVal item_code As String) As Boolean
        ' Queries gpu115 alone, without the gpu114 join or any rn_type filter. True when an active
        ' line for this note and item has inv_stat 'INVD'.
        Dim cmd As OracleCommand
        ITEM_CODE_IsInvoiced = False
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT item_code " & _
                    "FROM gpu115 " & _
                    "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND inv_stat='INVD'"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsInvoiced = True
            Else
                ITEM_CODE_IsInvoiced = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "GPU_GetINV_SNByRN_NO"
    '   Purpose : Lấy inv_sn thông qua rn_no
    Public Function GPU_GetINV_SNByRN_NO(ByVal rn_no As String) As String
        ' Finds the supplier of the receiving note in gpu114, then returns that supplier's inv_sn
        ' from gpu010. Neither table is filtered on actflg, and an unknown rn_no yields "".
        Dim cmd As OracleCommand
        GPU_GetINV_SNByRN_NO = ""
        Dim dR As OracleDataReader
        Try
            ' In Oracle, a scalar subquery compared with = raises an error if it returns more than
            ' one row. That error lands in the catch, and the function returns the preset "".
            strSQL = "SELECT inv_sn FROM gpu010 WHERE splr_code = (SELECT splr_code FROM gpu114 WHERE rn_no = '" & Replace(rn_no, "'", "''") & "')"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                dR.Read()
                ' Only the first row is read. If the inv_sn value is NULL, CStr throws before the
                ' assignment, so the catch runs and the preset "" is returned.
                GPU_GetINV_SNByRN_NO = CStr(dR(0))
            Else
                GPU_GetINV_SNByRN_NO = ""
            End If
            dR.Close()

        Catch ex As Exception
            ' The reader is closed here only if ExecuteReader had already produced one before the
            ' error.
            If Not IsNothing(dR) Then dR.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "GPU_GetSPLR_CODEByRN_NO"
    '   Purpose : Lấy splr_code thông qua rn_no
    Public Function GPU_GetSPLR_CODEByRN_NO(ByVal rn_no As String) As String
        ' Returns splr_code from the first gpu114 row for rn_no, or "" when no row matches. There
        ' is no actflg filter, so an inactive header is still returned.
        Dim cmd As OracleCommand
        GPU_GetSPLR_CODEByRN_NO = ""
        Dim dR As OracleDataReader
        Try
            strSQL = "SELECT splr_code FROM gpu114 WHERE rn_no = '" & Replace(rn_no, "'", "''") & "'"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                dR.Read()
                GPU_GetSPLR_CODEByRN_NO = CStr(dR(0))
            Else
                GPU_GetSPLR_CODEByRN_NO = ""
            End If
            dR.Close()
        Catch ex As Exception
            If Not IsNothing(dR) Then dR.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#Region "GPU_GetTypeOfReceivingNote"
    '   Purpose : Lấy loại RN thông qua rn_no
    Public Function GPU_GetTypeOfReceivingNote(ByVal v_rn_no As String) As String
        ' Returns rn_type from the first gpu114 row for the note, or "" when there is none. The
        ' command and reader are declared inside the Try, so the catch cannot reach them.
        GPU_GetTypeOfReceivingNote = ""
        Try
            strSQL = "SELECT rn_type FROM gpu114 WHERE rn_no = '" & Replace(v_rn_no, "'", "''") & "'"
            Dim cmd As New OracleCommand(strSQL, cnnPCPACK)
            Dim dR As OracleDataReader = cmd.ExecuteReader()
            If dR.HasRows Then
                dR.Read()
                GPU_GetTypeOfReceivingNote = CStr(dR(0))
            Else
                GPU_GetTypeOfReceivingNote = ""
            End If
            dR.Close()
            dR = Nothing : cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
#End Region

#Region "INV_NO_IsExisted"
    '   Purpose : Kiểm tra xem có invoice no đó chưa
    Public Function INV_NO_IsExisted(ByVal splr_code As String, ByVal inv_sn As String, ByVal inv_no As String) As Boolean
        ' Checks the gpuv002 view for the supplier, invoice series and invoice number triple. The
        ' GROUP BY only collapses duplicate rows and does not change whether any row exists, so
        ' the answer is pure existence.
        INV_NO_IsExisted = False
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT inv_sn, inv_no FROM gpuv002 WHERE splr_code= '" & Replace(splr_code, "'", "''") & "' AND inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND inv_no = '" & Replace(inv_no, "'", "''") & "' GROUP BY inv_sn, inv_no"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                INV_NO_IsExisted = True
            Else
                INV_NO_IsExisted = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function

#End Region

#Region "INV_NO_HasBeenPaid"
    '   Purpose : Kiểm tra xem invoice no đã được thanh toán hay chưa
    Public Function INV_NO_HasBeenPaid(ByVal splr_code As String, ByVal inv_sn As String, ByVal inv_no As String) As Boolean
        ' Preset to True, unlike the other checks, so a query error reports the invoice as paid.
        ' Otherwise True when any gpuv002 row for the invoice has pl_stat 'PAID', even if other
        ' rows of the same invoice do not.
        INV_NO_HasBeenPaid = True
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT pl_stat FROM gpuv002 WHERE splr_code= '" & Replace(splr_code, "'", "''") & "' AND inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND inv_no = '" & Replace(inv_no, "'", "''") & "' AND pl_stat = 'PAID' GROUP BY pl_stat"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                INV_NO_HasBeenPaid = True   '   Nếu đã thanh toán
            Else
                INV_NO_HasBeenPaid = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function

#End Region

#Region "INV_NO_HasBeenVouchered"
    '   Purpose : Kiểm tra xem invoice no đã được vouchered hay chưa
    Public Function INV_NO_HasBeenVouchered(ByVal splr_code As String, ByVal inv_sn As String, ByVal inv_no As String) As Boolean
        ' Also preset to True, so a failure reports the invoice as vouchered. Otherwise True as
        ' soon as any gpuv002 row for the invoice has btv_stat 'VCHD'.
        INV_NO_HasBeenVouchered = True
        Dim cmd As OracleCommand
        Dim dR As OracleDataReader

        Try
            strSQL = "SELECT btv_stat FROM gpuv002 WHERE splr_code= '" & Replace(splr_code, "'", "''") & "' AND inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND inv_no = '" & Replace(inv_no, "'", "''") & "' AND btv_stat = 'VCHD' GROUP BY btv_stat"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                INV_NO_HasBeenVouchered = True   '   Nếu đã được vouchered
            Else
                INV_NO_HasBeenVouchered = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function

#End Region

#Region "INV_NO_IsConsistent"
    '   Purpose : Kiểm tra xem inv_no này đã dùng cho invoice date này chưa. Nếu chưa dùng hoặc chỉ dùng cho đúng ngày này thì đúng. Ngược lại là sai.
    Public Function INV_NO_IsConsistent(ByVal splr_code As String, ByVal inv_sn As String, ByVal inv_no As String, ByVal iss_dat As String) As Boolean
        ' Gathers iss_dat from every active line in gpu115, gpu117, gpu118 and gpu119 that carries
        ' this invoice series and number, where each line's active gpu114 header belongs to the
        ' supplier. UNION ALL keeps duplicates, and the outer GROUP BY then reduces them to one
        ' row per distinct issue date.
        INV_NO_IsConsistent = False

        Dim cmd As OracleCommand
        Dim dR As OracleDataReader
        Try
            strSQL = "SELECT iss_dat FROM ( " & _
                        "SELECT t1.iss_dat FROM gpu115 t1,gpu114 t2 WHERE t1.rn_no=t2.rn_no AND t1.actflg = 'A' AND t2.actflg='A' AND t2.splr_code= '" & Replace(splr_code, "'", "''") & "' AND t1.inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND t1.inv_no = '" & Replace(inv_no, "'", "''") & "' " & _
                        "UNION ALL " & _
                        "SELECT t1.iss_dat FROM gpu117 t1,gpu114 t2 WHERE t1.rn_no=t2.rn_no AND t1.actflg = 'A' AND t2.actflg='A' AND t2.splr_code= '" & Replace(splr_code, "'", "''") & "' AND t1.inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND t1.inv_no = '" & Replace(inv_no, "'", "''") & "' " & _
                        "UNION ALL " & _
                        "SELECT t1.iss_dat FROM gpu118 t1,gpu114 t2 WHERE t1.rn_no=t2.rn_no AND t1.actflg = 'A' AND t2.actflg='A' AND t2.splr_code= '" & Replace(splr_code, "'", "''") & "' AND t1.inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND t1.inv_no = '" & Replace(inv_no, "'", "''") & "' " & _
                        "UNION ALL " & _
                        "SELECT t1.iss_dat FROM gpu119 t1,gpu114 t2 WHERE t1.rn_no=t2.rn_no AND t1.actflg = 'A' AND t2.actflg='A' AND t2.splr_code= '" & Replace(splr_code, "'", "''") & "' AND t1.inv_sn = '" & Replace(inv_sn, "'", "''") & "' AND t1.inv_no = '" & Replace(inv_no, "'", "''") & "' " & _
                        ") GROUP BY iss_dat"

            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            ' With no rows the invoice number is unused, so the result is True. With exactly one
            ' distinct date, the result is True only when that date equals iss_dat. A second
            ' distinct date forces False. Example: stored {D1} with iss_dat D1 gives True; {D1}
            ' with D2 gives False; {D1, D2} with D1 is True after the first pass and False on the
            ' second.
            If dR.HasRows Then
                Dim iCount As Integer = 0
                While dR.Read()
                    iCount = iCount + 1
                    ' Reaching a second grouped row means the invoice already carries two
                    ' different dates. The result becomes False and the loop stops, overriding
                    ' whatever the first row set.
                    If iCount >= 2 Then
                        INV_NO_IsConsistent = False
                        Exit While
                    End If

                    ' This compares the Object column value with the String argument through VB's
                    ' late-bound =. The caller must pass iss_dat in the same form the column value
                    ' converts to.
                    If Not (dR("ISS_DAT") = iss_dat) Then
                        INV_NO_IsConsistent = False
                    Else
                        INV_NO_IsConsistent = True
                    End If
                End While
                iCount = 0
            Else
                INV_NO_IsConsistent = True
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing

    End Function

#End Region

#Region "RN_NO_AllItemsHaveSameInvoiceData"
    '   Purpose : Kiểm tra xem mọi item trên sổ nhận hàng rn_no có cùng một số invoice ko.
    Public Function RN_NO_AllItemsHaveSameInvoiceData(ByVal rn_no As String) As Boolean
        ' Counts the distinct (inv_sn, inv_no) pairs among the note's active gpu115 lines. SQL
        ' GROUP BY puts NULL values of a column into one group, so lines with no invoice data form
        ' a pair of their own.
        RN_NO_AllItemsHaveSameInvoiceData = False

        Dim cmd As OracleCommand
        Dim dR As OracleDataReader
        Try
            strSQL = "SELECT COUNT(*) FROM (SELECT inv_sn, inv_no FROM gpu115 WHERE actflg='A' AND rn_no = '" & Replace(rn_no, "'", "''") & "' GROUP BY inv_sn,inv_no)"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                dR.Read()
                ' COUNT(*) always returns a single row, so the count alone decides the result. 0
                ' (no active lines) gives False; 1 gives True; 2 or more give False. Example:
                ' lines with (A,1), (A,1) and (A,2) form 2 groups, so the result is False.
                If CInt(dR(0)) = 1 Then
                    RN_NO_AllItemsHaveSameInvoiceData = True
                Else
                    RN_NO_AllItemsHaveSameInvoiceData = False
                End If
                dR.Close()
            Else
                RN_NO_AllItemsHaveSameInvoiceData = False
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function

#End Region

#Region "ITEM_CODE_IsPaymentClosed"
    '   Purpose : Kiểm tra xem có items đã được trả chưa
    Public Function ITEM_CODE_IsPaymentClosed(ByVal rn_no As String, ByVal item_code As String) As Boolean
        ' Decides from pl_dat rather than pl_stat, with no gpu114 join or rn_type filter. True
        ' when any active gpu115 line for the note and item has a pl_dat different from the
        ' literal in the query.
        ITEM_CODE_IsPaymentClosed = False

        Dim cmd As OracleCommand
        Dim dR As OracleDataReader
        Try
            strSQL = "SELECT item_code " & _
                        "FROM gpu115 " & _
                        "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND item_code='" & Replace(item_code, "'", "''") & "' AND pl_dat<>'00000000'"
            cmd = New OracleCommand(strSQL, cnnPCPACK)
            dR = cmd.ExecuteReader()
            If dR.HasRows Then
                ITEM_CODE_IsPaymentClosed = True
            Else
                ITEM_CODE_IsPaymentClosed = False
            End If
            dR.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmd = Nothing : dR = Nothing
    End Function
#End Region

#End Region

End Module
