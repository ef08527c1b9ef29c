' Pre-checks for the monthly payment and voucher steps. Each function runs one Oracle query
' against the gpu tables over the shared cnnPCPACK connection and turns "rows found" or "no rows"
' into a Boolean. Every query text is placed in the shared strSQL variable, which each call
' overwrites. cnnPCPACK must already be open, because ExecuteReader needs an open connection.
' Errors are caught and shown in a message box, and the function then returns the value it preset,
' which differs from function to function. The list-style checks also show a blocking message and
' offer to export the offending rows to a CSV file with single-quoted cells before returning
' False.
Option Strict Off
Option Explicit On

Imports CostEstimation.modCOMMON
Imports CostEstimation.modGPU
Imports System.IO
Imports System.Data.OracleClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop

Partial Module modPC_PACK
    '=================================================================
    'Kiểm tra chứng từ ghi sổ BTV_NO có tồn tại hay không
    '=================================================================
    Public Function BTV_NO_IsExisted(ByVal btv_no As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        ' The lookup returns True when an active gpu120 row carries the given btv_no. Only HasRows
        ' is tested and no column is read. On a database error the False preset stands, so a
        ' failed lookup reads as not existing.
        BTV_NO_IsExisted = False
        Try
            strSQL = "SELECT btv_no FROM gpu120 WHERE actflg = 'A' AND btv_no = :btv_no"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            ' A Nothing argument is bound as an empty string instead of being passed through, so
            ' the parameter always has a value.
            cmdData.Parameters.Add("btv_no", OracleType.Char).Value = If(btv_no, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                BTV_NO_IsExisted = True
            Else
                BTV_NO_IsExisted = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        ' The cleanup sits after the Try block, so it also runs when the query threw.
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra chứng từ ghi sổ BTV_NO2 có tồn tại hay không
    '=================================================================
    Public Function BTV_NO2_IsExisted(ByVal btv_no2 As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        ' This is the same existence test as BTV_NO_IsExisted, but on the btv_no2 column. A value
        ' counts as existing when any active gpu120 row uses it as btv_no2.
        BTV_NO2_IsExisted = False
        Try
            strSQL = "SELECT btv_no2 FROM gpu120 WHERE actflg = 'A' AND btv_no2 = :btv_no2"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("btv_no2", OracleType.Char).Value = If(btv_no2, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                BTV_NO2_IsExisted = True
            Else
                BTV_NO2_IsExisted = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra chứng từ ghi sổ BTV_NO2 có bị trùng hay không
    '=================================================================
    Public Function BTV_NO2_IsDuplicated(ByVal btv_no As String, ByVal btv_no2 As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        ' The result is preset to True, so an exception leaves it as duplicated and the caller is
        ' stopped rather than let through.
        BTV_NO2_IsDuplicated = True
        Try
            ' The btv_no <> :btv_no term leaves out the row being checked. If voucher A already
            ' holds btv_no2 X, checking (A, X) finds no other row and returns False. Checking (B,
            ' X) finds A's row and returns True.
            strSQL = "SELECT btv_no2 FROM gpu120 WHERE actflg = 'A' AND btv_no2 = :btv_no2 AND btv_no <> :btv_no"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("btv_no2", OracleType.Char).Value = If(btv_no2, "")
            cmdData.Parameters.Add("btv_no", OracleType.Char).Value = If(btv_no, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                BTV_NO2_IsDuplicated = True
            Else
                BTV_NO2_IsDuplicated = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra đơn mua hàng/dòng đơn mua hàng đã được hạch toán
    '=================================================================
    Public Function GPU_MPM_SEQ_HasBeenVouchered(ByVal v_po_no As String, ByVal v_mpm_seq As String) As Boolean
        'Khởi tạo giá trị mặc định để tránh chuyển bước khi lỗi
        GPU_MPM_SEQ_HasBeenVouchered = True
        Try
            ' Only rows of this PO line already in VCHD status count. Rows in any other btv_stat,
            ' or no rows at all, give False.
            strSQL = "SELECT btv_stat FROM gpu117 WHERE actflg='A' AND po_no=:po_no AND mpm_seq=:mpm_seq AND btv_stat='VCHD'"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("po_no", OracleType.Char).Value = If(v_po_no, "")
            cmdData.Parameters.Add("mpm_seq", OracleType.Char).Value = If(v_mpm_seq, "")
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If reader.HasRows Then
                GPU_MPM_SEQ_HasBeenVouchered = True
            Else
                GPU_MPM_SEQ_HasBeenVouchered = False
            End If
            reader.Close()
            reader = Nothing
            cmdData = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    '=================================================================
    'Kiểm tra tháng công nhận đã khóa sổ hay chưa
    '=================================================================
    Public Function GPU_AcceptanceMonthHasBeenClosed(ByVal yyyymm As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        'Khởi tạo giá trị mặc định để tránh chuyển bước khi lỗi
        GPU_AcceptanceMonthHasBeenClosed = True
        Try
            ' A month counts as closed when an active gpu103 row for it has any clsg_dat other
            ' than '00000000'. A month with no active gpu103 row returns False.
            ' GPU_CanRollbackMonthlyPayment tests the same marker.
            strSQL = "SELECT clsg_dat FROM gpu103 WHERE actflg='A' AND acpt_mth=:acpt_mth AND clsg_dat<>'00000000'"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("acpt_mth", OracleType.Char).Value = If(yyyymm, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                GPU_AcceptanceMonthHasBeenClosed = True
            Else
                GPU_AcceptanceMonthHasBeenClosed = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra giai đoạn nhập kế hoạch thanh toán hội sở
    '=================================================================
    Public Function GPU_IsWithinPurchasePlanEntryPeriod(ByVal bdgt_period As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        ' The result is preset to False, so both a database error and a missing period row read as
        ' outside the entry window.
        GPU_IsWithinPurchasePlanEntryPeriod = False
        Try
            ' Today's date is formatted as YYYYMMDD and compared as text with reg_odr_s and
            ' reg_odr_e. Fixed-width digit strings order the same way as the dates they spell, and
            ' both bounds are inclusive. The CASE returns 'X' inside the window and a single space
            ' outside, so a matching row comes back either way and the flag decides.
            strSQL = "SELECT CASE WHEN to_char(SYSDATE, 'YYYYMMDD') >= reg_odr_s AND to_char(SYSDATE, 'YYYYMMDD') <= reg_odr_e THEN 'X' ELSE ' ' END chk FROM gpu101 WHERE bdgt_period = :bdgt_period"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("bdgt_period", OracleType.Char).Value = If(bdgt_period, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                ' Only the first row is read. If several gpu101 rows share the period, the first
                ' one the database returns decides.
                reader.Read()
                ' Comparing the column value with "X" relies on Option Strict Off for the
                ' late-bound conversion of the reader value.
                If reader("CHK") = "X" Then
                    GPU_IsWithinPurchasePlanEntryPeriod = True
                Else
                    GPU_IsWithinPurchasePlanEntryPeriod = False
                End If
            Else
                GPU_IsWithinPurchasePlanEntryPeriod = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra giai đoạn nhập kế hoạch thanh toán Chi nhánh
    '=================================================================
    Public Function GPU_IsWithinMonthlyConfirmPeriod(ByVal acpt_mth As String) As Boolean
        Dim cmdData As OracleCommand
        Dim reader As OracleDataReader
        GPU_IsWithinMonthlyConfirmPeriod = False
        Try
            ' This is the same window test as GPU_IsWithinPurchasePlanEntryPeriod, but against
            ' reg_odr_s and reg_odr_e of the gpu103 row for the acceptance month. A month with no
            ' row returns False.
            strSQL = "SELECT CASE WHEN to_char(SYSDATE, 'YYYYMMDD') >= reg_odr_s AND to_char(SYSDATE, 'YYYYMMDD') <= reg_odr_e THEN 'X' ELSE ' ' END chk FROM gpu103 WHERE acpt_mth = :acpt_mth"
            cmdData = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("acpt_mth", OracleType.Char).Value = If(acpt_mth, "")
            reader = cmdData.ExecuteReader()
            If reader.HasRows Then
                reader.Read()
                If reader("CHK") = "X" Then
                    GPU_IsWithinMonthlyConfirmPeriod = True
                Else
                    GPU_IsWithinMonthlyConfirmPeriod = False
                End If
            Else
                GPU_IsWithinMonthlyConfirmPeriod = False
            End If
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdData = Nothing
        reader = Nothing
    End Function

    '=================================================================
    'Kiểm tra nếu đã nhập đủ tỷ giá của các loại tiền tệ sử dụng cho
    'tháng đưa vào tham số.
    '=================================================================
    Public Function GPU_AllForexRatesAreEntried(ByVal acpt_mth As String) As Boolean
        ' The result is True only when the query below returns no row, that is, when every
        ' currency in use already has a positive rate; an error also leaves False. Example:
        ' pending rows use USD and JPY, and gpu017 for the chosen period holds USD at a positive
        ' rate but JPY at 0. JPY is returned, the function reports False, and JPY is what the CSV
        ' lists.
        GPU_AllForexRatesAreEntried = False
        Try
            ' The inner UNION collects each currency once. It takes the receipt currency of every
            ' active gpu115 row, the invoice currency of active gpu115 rows that are INVD and
            ' PEND, and the currencies of active PEND rows in gpu117, gpu118 and gpu119. The outer
            ' filter keeps the currencies with no positive forex_rate in gpu017 for the highest
            ' bdgt_period that gpu102 maps to the month. If gpu102 has no row for the month, MAX
            ' yields NULL, IN matches nothing, and every used currency is reported.
            strSQL = "SELECT cur_code FROM (" & _
                        "SELECT DISTINCT cur_code_rn cur_code FROM gpu115 WHERE actflg = 'A' " & _
                        "UNION " & _
                        "SELECT DISTINCT cur_code_inv FROM gpu115 WHERE actflg = 'A' AND inv_stat = 'INVD' AND pl_stat = 'PEND' " & _
                        "UNION " & _
                        "SELECT DISTINCT cur_code_rn FROM gpu117 WHERE actflg = 'A' AND pl_stat = 'PEND' " & _
                        "UNION " & _
                        "SELECT DISTINCT cur_code_inv FROM gpu117 WHERE actflg = 'A' AND pl_stat = 'PEND' " & _
                        "UNION " & _
                        "SELECT DISTINCT cur_code FROM gpu118 WHERE actflg = 'A' AND pl_stat = 'PEND' " & _
                        "UNION " & _
                        "SELECT DISTINCT cur_code FROM gpu119 WHERE actflg = 'A' AND pl_stat = 'PEND'" & _
                      ") " & _
                    "WHERE cur_code NOT IN (" & _
                        "SELECT DISTINCT cur_code FROM gpu017 WHERE bdgt_period IN (SELECT MAX(bdgt_period) FROM gpu102 WHERE bdgt_mth = :acpt_mth) AND forex_rate > 0" & _
                    ")"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("acpt_mth", OracleType.Char).Value = If(acpt_mth, "")
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If Not reader.HasRows Then
                GPU_AllForexRatesAreEntried = True
            Else
                GPU_AllForexRatesAreEntried = False
                ' The message appears before the save dialog. The function returns False whether
                ' or not a file is then written.
                MsgBox("Trong hệ thống chưa nhập đủ tỷ giá của các loại tiền tệ sử dụng, danh sách các loại tiền tệ bị thiếu tỷ giá sẽ được xuất ra file CSV. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
                Dim save_dialog As New SaveFileDialog()
                Dim ioStream As StreamWriter
                Dim str As String

                save_dialog.Filter = "csv files (*.csv)|*.csv"

                ' Cancelling the dialog skips the export. The unread rows are dropped when the
                ' reader is closed below.
                If save_dialog.ShowDialog() = Windows.Forms.DialogResult.OK And save_dialog.FileName <> "" Then
                    ' The chosen file is overwritten (append is False) and written as UTF-16
                    ' through UnicodeEncoding.
                    ioStream = New StreamWriter(save_dialog.FileName, False, New System.Text.UnicodeEncoding())

                    str = "'Loại tiền tệ bị thiếu tỷ giá'"
                    ioStream.WriteLine(str)
                    ' HasRows did not consume a row, so Read starts at the first missing currency.
                    While reader.Read()
                        ' Each value is written as it comes from the reader, wrapped in single
                        ' quotes, one currency per line under the header.
                        str = "'" & reader("CUR_CODE") & "'"
                        ioStream.WriteLine(str)
                    End While
                    ioStream.Close()
                End If
                save_dialog = Nothing
                ioStream = Nothing
            End If
            reader.Close()
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try

    End Function

    '=================================================================
    'Kiểm tra nếu WELTADEX đã đăng ký tài khoản thanh toán
    '=================================================================
    Public Function GPU_WELTADEXAccountIsRegistered() As Boolean
        ' Only the existence of an active gpu007 row for 'WELTADEX' is tested. Its columns are not
        ' read.
        GPU_WELTADEXAccountIsRegistered = False
        ' The supplier code is fixed in the query text, so no parameter is bound and the result
        ' depends only on gpu007's content.
        Try
            strSQL = "SELECT * FROM gpu007 WHERE actflg = 'A' AND splr_code = 'WELTADEX'"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If reader.HasRows Then
                GPU_WELTADEXAccountIsRegistered = True
            Else
                GPU_WELTADEXAccountIsRegistered = False
                MsgBox("Trong hệ thống chưa đăng ký tài khoản thanh toán của WELTADEX. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
            End If
            reader.Close()
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    '=================================================================
    'Kiểm tra tất cả các nhà cung cấp cho phép sử dụng đều đã đăng ký tài khoản
    'thanh toán cho các loại tiền tệ đã sử dụng
    '=================================================================
    Public Function GPU_AllSupplierAccountsAreRegistered() As Boolean
        ' The result is True only when every supplier and currency pair used by pending rows has
        ' an active gpu021 account. On a database error the False preset stands.
        GPU_AllSupplierAccountsAreRegistered = False
        Try
            ' Each UNION branch joins gpu114 to one detail table on rn_no to get the supplier, and
            ' keeps only active PEND detail rows; gpu115 rows also need inv_stat INVD. The
            ' currency is the invoice currency for gpu115 and gpu117 and cur_code for gpu118 and
            ' gpu119. Pairs are compared as joined strings: supplier S01 with USD becomes 'S01USD'
            ' and is reported unless an active gpu021 row yields the same concatenation.
            strSQL = "SELECT splr_code,cur_code FROM (" & _
                        "SELECT DISTINCT splr_code, cur_code_inv cur_code FROM gpu114 t1, gpu115 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.pl_stat = 'PEND' AND t2.inv_stat = 'INVD'" & _
                        " UNION " & _
                        "SELECT DISTINCT splr_code, cur_code_inv FROM gpu114 t1, gpu117 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.pl_stat = 'PEND'" & _
                        " UNION " & _
                        "SELECT DISTINCT splr_code, cur_code FROM gpu114 t1, gpu118 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.pl_stat = 'PEND'" & _
                        " UNION " & _
                        "SELECT DISTINCT splr_code, cur_code FROM gpu114 t1, gpu119 t2 WHERE t1.rn_no = t2.rn_no AND t1.actflg = 'A' AND t2.actflg = 'A' AND t2.pl_stat = 'PEND'" & _
                     ")" & _
                   " WHERE splr_code||cur_code NOT IN (SELECT splr_code||cur_code FROM gpu021 WHERE actflg = 'A')"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If Not reader.HasRows Then
                GPU_AllSupplierAccountsAreRegistered = True
            Else
                GPU_AllSupplierAccountsAreRegistered = False
                MsgBox("Phát hiện một hoặc nhiều nhà cung cấp chưa đăng ký tài khoản thanh toán cho loại tiền tệ sử dụng, danh sách các nhà cung cấp này sẽ được xuất ra file CSV. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
                Dim save_dialog As New SaveFileDialog()
                Dim ioStream As StreamWriter
                Dim str As String

                save_dialog.Filter = "csv files (*.csv)|*.csv"

                ' The export runs only when the user confirms the dialog. Otherwise the function
                ' still returns False with nothing written.
                If save_dialog.ShowDialog() = Windows.Forms.DialogResult.OK And save_dialog.FileName <> "" Then
                    ioStream = New StreamWriter(save_dialog.FileName, False, New System.Text.UnicodeEncoding())

                    ' The two header cells line up with the two values written per row: the
                    ' supplier code, then the currency that lacks an account.
                    str = "'Mã số nhà cung cấp','Loại tiền tệ chưa đăng ký tài khoản thanh toán'"
                    ioStream.WriteLine(str)
                    While reader.Read()
                        str = "'" & reader("SPLR_CODE") & "','" & reader("CUR_CODE") & "'"
                        ioStream.WriteLine(str)
                    End While
                    ioStream.Close()
                End If
                save_dialog = Nothing
                ioStream = Nothing
            End If
            reader.Close()
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    '=================================================================
    'Kiểm tra các tài khoản của nhà cung cấp đã được map với WELTADEX
    '=================================================================
    Public Function GPU_AllSupplierAccountsAreMapped() As Boolean
        GPU_AllSupplierAccountsAreMapped = False
        Try
            ' A supplier counts as unmapped when any of the four WELTADEX columns holds a single
            ' space. Suppliers of type NONREG are never reported. The last CSV column carries
            ' cur_code.
            strSQL = "SELECT t1.splr_code, short_name, splr_name_v, cur_code FROM gpu021 t1, gpu010 t2 WHERE t1.splr_code = t2.splr_code AND t1.actflg = 'A' AND (cur_code_weltadex = ' ' OR acc_no_weltadex = ' ' OR bank_no_weltadex = ' ' OR branch_no_weltadex = ' ') AND splr_type <> 'NONREG'"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            ' No rows means every active account has all four WELTADEX fields filled.
            If Not reader.HasRows Then
                GPU_AllSupplierAccountsAreMapped = True
            Else
                GPU_AllSupplierAccountsAreMapped = False
                MsgBox("Phát hiện một hoặc nhiều nhà cung cấp chưa được đăng ký tài khoản thanh toán của WELTADEX, danh sách các nhà cung cấp này sẽ được xuất ra file CSV. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
                Dim save_dialog As New SaveFileDialog()
                Dim ioStream As StreamWriter
                Dim str As String

                save_dialog.Filter = "csv files (*.csv)|*.csv"

                If save_dialog.ShowDialog() = Windows.Forms.DialogResult.OK And save_dialog.FileName <> "" Then
                    ' The export uses the same format as the other checks: the file is
                    ' overwritten, encoded as UTF-16, and has single-quoted cells.
                    ioStream = New StreamWriter(save_dialog.FileName, False, New System.Text.UnicodeEncoding())

                    str = "'Mã số nhà cung cấp','Tên tắt','Tên đầy đủ (Việt)','Tài khoản chưa được gán'"
                    ioStream.WriteLine(str)
                    While reader.Read()
                        ' One line is written per matching gpu021 row, so a supplier with two
                        ' unmapped currency accounts appears twice, once for each cur_code.
                        str = "'" & reader("SPLR_CODE") & "','" & reader("SHORT_NAME") & "','" & reader("SPLR_NAME_V") & "','" & reader("CUR_CODE") & "'"
                        ioStream.WriteLine(str)
                    End While
                    ioStream.Close()
                End If
                save_dialog = Nothing
                ioStream = Nothing
            End If
            reader.Close()
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    '=================================================================
    'Kiểm tra Chi nhánh có bị đơn hàng nào bị vướng tăng giá bị treo chưa giải
    'quyết; tức là kiểm tra hiện tại các đơn hàng đã được tăng giá thì đã có
    'phiếu giao nhận được kiểm nhận hay chưa
    '=================================================================
    Public Function GPU_CheckRNPriceUPAPVWithoutDLVD() As Boolean
        ' The result is preset to False, so an error blocks the step. It becomes True only when
        ' the query returns no rows.
        GPU_CheckRNPriceUPAPVWithoutDLVD = False
        Try
            strSQL = ""
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If Not reader.HasRows Then
                GPU_CheckRNPriceUPAPVWithoutDLVD = True
            Else
                GPU_CheckRNPriceUPAPVWithoutDLVD = False
                MsgBox("Phát hiện một số phiếu giao nhận đã được duyệt tăng giá nhưng chưa được kiểm nhận." & vbCrLf & _
                "Danh sách này sẽ được xuất ra file CSV. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
                Dim save_dialog As New SaveFileDialog()
                Dim ioStream As StreamWriter
                Dim str As String

                save_dialog.Filter = "csv files (*.csv)|*.csv"

                ' As in the other checks, the export is optional, and the function returns False
                ' whether or not the user saves a file.
                If save_dialog.ShowDialog() = Windows.Forms.DialogResult.OK And save_dialog.FileName <> "" Then
                    ioStream = New StreamWriter(save_dialog.FileName, False, New System.Text.UnicodeEncoding())

                    str = "'Số phiếu giao nhận','Mã vật tư','Tiền tệ trên phiếu giao nhận','Tổng tiền trên phiếu','Tiền tệ trên hóa đơn','Tổng tiền trên hóa đơn', 'Đã được duyệt tăng giá', Tình trạng kiểm nhận"
                    ioStream.WriteLine(str)
                    While reader.Read()
                        str = "'" & reader("RN_NO") & _
                            "','" & reader("ITEM_CODE") & _
                            "','" & reader("CUR_CODE_RN") & _
                            "','" & reader("CUR_CODE_RN") & _
                            "','" & reader("CUR_CODE") & "'"
                        ioStream.WriteLine(str)
                    End While
                    ioStream.Close()
                    reader.Close()
                End If
                save_dialog = Nothing
                ioStream = Nothing
            End If
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        ' The explicit Return hands back the value held in the function name, the same value
        ' falling off the end would return.
        Return GPU_CheckRNPriceUPAPVWithoutDLVD
    End Function

    '=================================================================
    'Kiểm tra tất cả các hóa đơn đều đã được gán cùng ngày thanh toán dự kiến
    '=================================================================
    Public Function GPU_AllInvoicesHaveSamePlanPaymentDate() As Boolean
        ' Any row in the gpuv003 view counts as an invoice whose planned payment date conflicts.
        ' The comparison itself lives in the view, and this function only tests whether the view
        ' is empty.
        GPU_AllInvoicesHaveSamePlanPaymentDate = False
        Try
            strSQL = "SELECT * FROM gpuv003"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            Dim reader As OracleDataReader = cmdData.ExecuteReader()
            If Not reader.HasRows Then
                GPU_AllInvoicesHaveSamePlanPaymentDate = True
            Else
                GPU_AllInvoicesHaveSamePlanPaymentDate = False
                MsgBox("Phát hiện một hoặc nhiều hóa đơn có ngày thanh toán dự kiến khác nhau, danh sách các hóa đơn này sẽ được xuất ra file CSV. Quá trình kiểm tra bị hủy bỏ.", MsgBoxStyle.Critical, strMsgBox_Title)
                Dim save_dialog As New SaveFileDialog()
                Dim ioStream As StreamWriter
                Dim str As String

                save_dialog.Filter = "csv files (*.csv)|*.csv"

                If save_dialog.ShowDialog() = Windows.Forms.DialogResult.OK And save_dialog.FileName <> "" Then
                    ' The file is overwritten and written as UTF-16, in the same single-quoted
                    ' layout as the other exports.
                    ioStream = New StreamWriter(save_dialog.FileName, False, New System.Text.UnicodeEncoding())

                    str = "'Nhà cung cấp','Ký hiệu hóa đơn','Số hóa đơn','Ngày phát hành','Ngày thanh toán dự kiến','Số đơn hàng'"
                    ioStream.WriteLine(str)
                    While reader.Read()
                        ' The view must expose SPLR_CODE, INV_SN, INV_NO, ISS_DAT, PLAN_PAY_DAT
                        ' and PO_NO. A missing column makes the indexer throw; the error is caught
                        ' and shown, and the result stays False.
                        str = "'" & reader("SPLR_CODE") & _
                            "','" & reader("INV_SN") & _
                            "','" & reader("INV_NO") & _
                            "','" & reader("ISS_DAT") & _
                            "','" & reader("PLAN_PAY_DAT") & _
                            "','" & reader("PO_NO") & "'"
                        ioStream.WriteLine(str)
                    End While
                    ioStream.Close()
                End If
                save_dialog = Nothing
                ioStream = Nothing
            End If
            reader.Close()
            cmdData = Nothing
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function

    '=================================================================
    'Kiểm tra có thể rollback thanh toán tháng hay không
    '=================================================================
    Public Function GPU_CanRollbackMonthlyPayment(ByVal v_acpt_mth As String) As Boolean
        ' A rollback is allowed only when the month's gpu103 row exists, its clsg_dat is not
        ' '00000000', and no payment with the month's planned pay date has been vouchered yet.
        ' Every other path, including errors, leaves False.
        GPU_CanRollbackMonthlyPayment = False
        Dim v_plan_pay_dat As String
        Dim reader As OracleDataReader
        Try
            ' Unlike the closing check, this query does not filter on actflg. Only the first
            ' returned row is used.
            strSQL = "SELECT plan_pay_dat,clsg_dat FROM gpu103 WHERE acpt_mth = :acpt_mth"
            Dim cmdData As OracleCommand = New OracleCommand(strSQL, cnnPCPACK)
            cmdData.Parameters.Add("acpt_mth", OracleType.Char).Value = If(v_acpt_mth, "")
            reader = cmdData.ExecuteReader()
            If Not reader.HasRows Then
                GPU_CanRollbackMonthlyPayment = False
            Else
                reader.Read()
                ' ToString turns the column into text before the comparison. A month whose
                ' clsg_dat still holds '00000000', the same value GPU_AcceptanceMonthHasBeenClosed
                ' treats as not closed, cannot be rolled back.
                If reader("CLSG_DAT").ToString = "00000000" Then
                    GPU_CanRollbackMonthlyPayment = False
                Else
                    ' The pay date is copied into a local before the first reader is closed,
                    ' because the reader variable is reused for the second query. The assignment
                    ' relies on Option Strict Off for the conversion.
                    v_plan_pay_dat = reader("PLAN_PAY_DAT")
                    reader.Close()

                    ' Each branch stops at its first match (rownum = 1) because only existence
                    ' matters. Any active PAID, VCHD row with pw_code '1' and the same
                    ' plan_pay_dat in gpu115, gpu117, gpu118 or gpu119 blocks the rollback. The
                    ' four :plan_pay_dat markers share the single parameter added below, since
                    ' OracleClient binds parameters by name.
                    strSQL = "SELECT btv_stat FROM gpu115 WHERE actflg = 'A' AND plan_pay_dat = :plan_pay_dat AND pl_stat = 'PAID' AND pw_code = '1' AND btv_stat = 'VCHD' AND rownum = 1 " & _
                             "UNION " & _
                             "SELECT btv_stat FROM gpu117 WHERE actflg = 'A' AND plan_pay_dat = :plan_pay_dat AND pl_stat = 'PAID' AND pw_code = '1' AND btv_stat = 'VCHD' AND rownum = 1 " & _
                             "UNION " & _
                             "SELECT btv_stat FROM gpu118 WHERE actflg = 'A' AND plan_pay_dat = :plan_pay_dat AND pl_stat = 'PAID' AND pw_code = '1' AND btv_stat = 'VCHD' AND rownum = 1 " & _
                             "UNION " & _
                             "SELECT btv_stat FROM gpu119 WHERE actflg = 'A' AND plan_pay_dat = :plan_pay_dat AND pl_stat = 'PAID' AND pw_code = '1' AND btv_stat = 'VCHD' AND rownum = 1"
                    cmdData = New OracleCommand(strSQL, cnnPCPACK)
                    cmdData.Parameters.Add("plan_pay_dat", OracleType.Char).Value = If(v_plan_pay_dat, "")
                    reader = cmdData.ExecuteReader()
                    ' If any branch returns a row, part of that payment date is already vouchered
                    ' and the result stays False. No rows means the rollback may proceed.
                    If reader.HasRows Then
                        GPU_CanRollbackMonthlyPayment = False
                    Else
                        GPU_CanRollbackMonthlyPayment = True
                    End If
                End If
            End If

            ' This closes whichever reader is current: the gpu103 reader on the early False paths,
            ' or the second reader after the voucher check.
            reader.Close()
            reader = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        v_plan_pay_dat = Nothing
    End Function
End Module
