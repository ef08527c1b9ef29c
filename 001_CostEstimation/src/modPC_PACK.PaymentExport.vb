' Exports the current user's invalid payment rows to a CSV file, checks whether a receiving note's
' items are covered exactly by its invoices, and provides two small helpers. All queries run on
' the shared connection cnnPCPACK, and every method overwrites the shared strSQL string before
' running it. The invoice check runs in a fixed order: find the note's supplier, count the note's
' active items across four detail tables, then sum the per-invoice item counts for that supplier
' and compare the two totals. Errors are shown in a message box and are not rethrown.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Reflection
Imports DataObjects
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Public Module modPC_PACK
    ''' <summary>
    ''' Lets the user pick a .csv file, then writes a header and one row for each gpu923 record of
    ''' the current user whose valid_flg is 'N'. Each field is wrapped in single quotes and
    ''' separated by commas.
    ''' </summary>
    Public Sub GPU_ExportInvalidPaymentData()
        Dim dlgSave As New SaveFileDialog
        Dim swWriter As IO.StreamWriter
        Dim drwResult As OracleClient.OracleDataReader
        Dim cmdPCPACK As OracleClient.OracleCommand

        Try
            'Let user choose file to write to
            dlgSave.Filter = "csv files (*.csv)|*.csv"
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK AndAlso dlgSave.FileName <> "" Then
                ' Passing False overwrites any existing file, and UnicodeEncoding writes UTF-16
                ' with a byte order mark, which keeps the Vietnamese header text intact.
                swWriter = New IO.StreamWriter(dlgSave.FileName, False, New System.Text.UnicodeEncoding())
                ' Column six of the header is the Vietnamese item name and column seven is the
                ' English one. The row line writes ITEM_NAME_V before ITEM_NAME_E to match this
                ' order, even though the SELECT lists them the other way round.
                swWriter.WriteLine("'Số phiếu giao nhận','Loại phiếu','Số đơn hàng','Nhà cung cấp','Mã vật tư','Tên vật tư (Việt)','Tên vật tư (Anh)','ĐVT','Số lượng','Tiền tệ đặt hàng','Đơn giá đặt hàng','Ngày giao thực tế','Ký hiệu hóa đơn','Số hóa đơn','Ngày phát hành','Tiền tệ hóa đơn','Đơn giá hóa đơn','Số phiếu yêu cầu','Bộ phận yêu cầu','Người lập phiếu yêu cầu','Người lập đơn hàng','Đơn giá đặt hàng quy đổi','Đơn giá hóa đơn quy đổi','Lý do lỗi'")

                ' The user name is embedded with its single quotes doubled. ymd_to_dmy is applied
                ' to both date columns, and each result is aliased back to its own column name so
                ' the reader's lookups by name still find it.
                strSQL = "SELECT rn_no,rn_type,po_no,splr_code,item_code,item_name_e,item_name_v,uom_code,qty,cur_code_rn,price_rn,ymd_to_dmy(act_dlv_dat) act_dlv_dat,inv_sn,inv_no,ymd_to_dmy(iss_dat) iss_dat,cur_code_inv,price_inv,pr_no,rqst_sec,rqst_optr,cvsn_optr,price_rn_ctb,price_inv_ctb,reason FROM gpu923 WHERE uname='" & Replace(strUserName, "'", "''") & "' AND valid_flg='N' ORDER BY rn_type, rn_no, item_code"
                cmdPCPACK = New OracleClient.OracleCommand(strSQL, cnnPCPACK)
                drwResult = cmdPCPACK.ExecuteReader
                While drwResult.Read = True
                    ' Columns are read by name, so their order in the SELECT does not matter. A
                    ' null column concatenates as an empty string and becomes an empty quoted
                    ' field.
                    swWriter.WriteLine("'" & drwResult("RN_NO") & "','" & drwResult("RN_TYPE") & "','" & drwResult("PO_NO") & "','" & drwResult("SPLR_CODE") & "','" & drwResult("ITEM_CODE") & "','" & drwResult("ITEM_NAME_V") & "','" & drwResult("ITEM_NAME_E") & "','" & drwResult("UOM_CODE") & "','" & drwResult("QTY") & "','" & drwResult("CUR_CODE_RN") & "','" & drwResult("PRICE_RN") & "','" & drwResult("ACT_DLV_DAT") & "','" & drwResult("INV_SN") & "','" & drwResult("INV_NO") & "','" & drwResult("ISS_DAT") & "','" & drwResult("CUR_CODE_INV") & "','" & drwResult("PRICE_INV") & "','" & drwResult("PR_NO") & "','" & drwResult("RQST_SEC") & "','" & drwResult("RQST_OPTR") & "','" & drwResult("CVSN_OPTR") & "','" & drwResult("PRICE_RN_CTB") & "','" & drwResult("PRICE_INV_CTB") & "','" & drwResult("REASON") & "'")
                End While
                ' If the dialog is cancelled, neither the writer nor the reader is ever opened, so
                ' these closes only run after a successful query.
                swWriter.Close()
                drwResult.Close()
                drwResult = Nothing
            End If

        Catch ex As Exception
            ' Either object may still be Nothing if the failure happened before it was created,
            ' which is why each one is checked first.
            If Not IsNothing(drwResult) Then drwResult.Close()
            If Not IsNothing(swWriter) Then swWriter.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

        swWriter = Nothing
        dlgSave = Nothing
    End Sub

    ''' <summary>
    ''' Returns "TRUE" or "FALSE" from the count comparison, the Vietnamese no-items message when
    ''' the note has no active items in any of the four tables, or "-1" after any exception.
    ''' </summary>
    Public Function GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly(ByVal v_rn_no As String) As String
        Dim drw As OracleClient.OracleDataReader
        Dim str_invoice(,) As String
        GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = ""
        Try
            'check if 1 receiving note is equivalent to 1 invoice only
            Dim int_phase1 As Integer = 0, int_phase2_invoice_count As Integer = 0, str_splr_code As String = ""
            Dim int_counting As Integer

            'Get Supplier Code
            strSQL = "SELECT splr_code FROM gpu114 WHERE actflg='A' AND rn_no='" & Replace(v_rn_no, "'", "''") & "'"
            drw = GetOracleDataReader(strSQL, cnnPCPACK)
            ' Read assumes the note exists in gpu114. With no row, drw(0) throws and the function
            ' returns "-1".
            drw.Read()
            str_splr_code = drw(0)
            drw.Close()

            'Phase1: Count Number of Items in Receiving Note that have Matching Invoice
            strSQL = "SELECT SUM(cnt) FROM (" &
                                "SELECT COUNT(*) cnt FROM gpu115 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY rn_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu117 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY rn_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu118 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY rn_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu119 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY rn_no) HAVING COUNT(*) > 0"
            ' Each inner COUNT is grouped by rn_no, so a table with no matching rows adds no row
            ' instead of a 0. The outer HAVING then returns no row at all when all four tables are
            ' empty, which HasRows detects. For example, 3 items in gpu115 and 2 in gpu118 give
            ' inner rows 3 and 2, which sum to 5.
            drw = GetOracleDataReader(strSQL, cnnPCPACK)
            If drw.HasRows = True Then
                drw.Read()
                int_phase1 = drw(0)
            Else
                GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = "Phiếu giao nhận " & v_rn_no & " không có vật tư nào, có thể đã xảy ra lỗi dữ liệu trong hệ thống, liên lạc với IT để được hỗ trợ."
                int_phase1 = 0
            End If
            drw.Close()

            If int_phase1 <> 0 Then
                'Phase 2: Count Number of Items in Receiving Note to compare with Phase 1
                '         Find All invoice no. in Receiving Note
                int_counting = 0
                ' UNION, not UNION ALL, removes duplicate invoice pairs, so each distinct (inv_sn,
                ' inv_no) pair appears once even when it occurs in several tables.
                strSQL = "SELECT inv_sn, inv_no FROM gpu115 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY inv_sn, inv_no UNION " &
                         "SELECT inv_sn, inv_no FROM gpu117 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY inv_sn, inv_no UNION " &
                         "SELECT inv_sn, inv_no FROM gpu118 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY inv_sn, inv_no UNION " &
                         "SELECT inv_sn, inv_no FROM gpu119 WHERE actflg = 'A' AND rn_no = '" & Replace(v_rn_no, "'", "''") & "' GROUP BY inv_sn, inv_no"
                drw = GetOracleDataReader(strSQL, cnnPCPACK)
                If drw.HasRows = True Then
                    While drw.Read() = True
                        ' ReDim Preserve can only grow the last dimension, so invoices are stored
                        ' column-wise. Row 0 holds the serial, row 1 holds the number, and the
                        ' second index is the invoice's position.
                        ReDim Preserve str_invoice(1, int_counting)
                        str_invoice(0, int_counting) = drw(0)
                        str_invoice(1, int_counting) = drw(1)
                        int_counting = int_counting + 1
                    End While
                Else
                    GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = "Phiếu giao nhận " & v_rn_no & " không có hóa đơn nào, có thể đã xảy ra lỗi dữ liệu trong hệ thống, liên lạc với IT để được hỗ trợ."
                End If
                drw.Close()

                'Loop thru all invoices found, count all items appear in invoices and in Receiving Note and compare to Phase 1 count
                For i As Integer = 1 To int_counting
                    ' For each invoice, this counts the active items on every active receiving
                    ' note of the same supplier that carries that invoice, using the join to
                    ' gpu114. Example: the note has 5 items, all on invoice A, and invoice A also
                    ' appears on 2 items of another note. The phase 2 sum is then 7, not 5, so the
                    ' result is FALSE.
                    strSQL = "SELECT SUM(cnt) FROM ( " &
                                "SELECT COUNT(*) cnt FROM gpu115 t1, gpu114 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.splr_code = '" & Replace(str_splr_code, "'", "''") & "' AND inv_sn = '" & Replace(str_invoice(0, i - 1), "'", "''") & "' AND inv_no = '" & Replace(str_invoice(1, i - 1), "'", "''") & "' GROUP BY inv_sn, inv_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu117 t1, gpu114 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.splr_code = '" & Replace(str_splr_code, "'", "''") & "' AND inv_sn = '" & Replace(str_invoice(0, i - 1), "'", "''") & "' AND inv_no = '" & Replace(str_invoice(1, i - 1), "'", "''") & "' GROUP BY inv_sn, inv_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu118 t1, gpu114 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.splr_code = '" & Replace(str_splr_code, "'", "''") & "' AND inv_sn = '" & Replace(str_invoice(0, i - 1), "'", "''") & "' AND inv_no = '" & Replace(str_invoice(1, i - 1), "'", "''") & "' GROUP BY inv_sn, inv_no UNION ALL " &
                                "SELECT COUNT(*) cnt FROM gpu119 t1, gpu114 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.splr_code = '" & Replace(str_splr_code, "'", "''") & "' AND inv_sn = '" & Replace(str_invoice(0, i - 1), "'", "''") & "' AND inv_no = '" & Replace(str_invoice(1, i - 1), "'", "''") & "' GROUP BY inv_sn, inv_no" &
                              ")"
                    drw = GetOracleDataReader(strSQL, cnnPCPACK)
                    drw.Read()
                    ' With Option Strict Off, the Object value is converted implicitly to Integer
                    ' before it is added.
                    int_phase2_invoice_count = int_phase2_invoice_count + drw(0)
                    drw.Close()
                Next
                ' The totals match only when the items counted against the note's invoices are
                ' exactly the note's own items.
                If int_phase1 = int_phase2_invoice_count Then
                    GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = "TRUE"
                Else
                    GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = "FALSE"
                End If
            End If
        Catch ex As Exception
            ' "-1" lets callers tell a failure apart from a FALSE result, because the error text
            ' itself only goes to the message box.
            GPU_OneReceivingNoteIsEquivalentToOneInvoiceOnly = "-1"
            If Not IsNothing(drw) Then drw.Close()
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        drw = Nothing
    End Function


    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a single-quoted SQL literal. A Nothing
    ''' input throws, because Replace is called on the instance.
    ''' </summary>
    Function CorrectSQLInjection(ByVal input As String) As String
        Return input.Replace("'", "''")
    End Function
    Function GetNoOfProject() As Integer
        Dim rs As OracleClient.OracleDataReader

        ' This returns the largest project_id, not a count of rows; 0 on an empty table.
        strSQL = "SELECT NVL(MAX(project_id), 0) FROM projects"
        ' NVL guarantees one non-null row, so Read and rs(0) always have a value to return. This
        ' also overwrites the shared strSQL.
        rs = GetOracleDataReader(strSQL, cnnPCPACK)
        rs.Read()
        GetNoOfProject = rs(0)
        rs.Close()
        rs = Nothing
    End Function
End Module
