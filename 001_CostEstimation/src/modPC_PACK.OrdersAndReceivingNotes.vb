' Answers yes/no questions about purchase orders in gpu112 and receiving notes in gpu114, and
' about voucher rows in gpu115, gpu117, gpu118 and gpu119 that belong to a receiving note. Each
' function except one follows the same pattern. It writes a SELECT into the module-wide strSQL,
' runs it against cnnPCPACK (directly or through GetOracleDataReader), and returns True when the
' reader has at least one row. The exception takes two counts and compares them. Values are placed
' inside the SQL with single quotes doubled, an empty type argument drops the type filter, and any
' exception is shown in a MsgBox while the function returns the default it set before the Try.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.OracleClient
Imports Microsoft.VisualBasic
Partial Public Module modPC_PACK
#Region "Check Existence of Record in Purchase Order"
    ''' <summary>
    ''' Returns True when an active (actflg 'A') gpu112 row has this po_no and, unless po_type is
    ''' empty, also this po_type. Example: ("", "P001") matches P001 under any type, while ("X",
    ''' "P001") also needs type X.
    ''' </summary>
    Public Function PO_NO_IsExisted(ByVal po_type As String, ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        ' False stays the answer if the query throws, because the Catch only reports the error.
        PO_NO_IsExisted = False
        Try
            ' VB's = treats Nothing as equal to "", so a Nothing type also drops the type filter.
            ' Doubling each single quote keeps a value such as AB'C inside its literal as 'AB''C'
            ' and stops it from ending the string early.
            If po_type = "" Then
                strSQL = "SELECT po_no FROM gpu112 " & _
                         "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "'"
            Else
                strSQL = "SELECT po_no FROM gpu112 " & _
                         "WHERE actflg='A' AND po_type='" & Replace(po_type, "'", "''") & "' AND po_no='" & Replace(po_no, "'", "''") & "'"
            End If
            ' The command runs on cnnPCPACK as it is, so that connection must already be open.
            ' strSQL is shared module state, and every function here overwrites it.
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            ' HasRows only tests whether a first row exists, so duplicate rows for the same number
            ' still give True, and no column is ever read.
            If drTemp.HasRows Then
                PO_NO_IsExisted = True
            Else
                PO_NO_IsExisted = False
            End If
            drTemp.Close()
        Catch exp As Exception
            ' The error is shown to the user rather than rethrown, so a caller cannot tell a
            ' failed query from a real False.
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when an active PO with this number has apv_stat 'PEND'. Unlike PO_NO_IsExisted
    ''' it takes no type, so matching is on po_no alone.
    ''' </summary>
    Public Function PO_NO_IsPendingApproval(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        ' The default here is True, so a failed query makes the PO look as if it is still pending
        ' approval. Most sibling checks fall back to False instead.
        PO_NO_IsPendingApproval = True
        Try
            strSQL = "SELECT po_no FROM gpu112 " & _
                     "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "' AND apv_stat='PEND'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                PO_NO_IsPendingApproval = True
            Else
                PO_NO_IsPendingApproval = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True only for an active PO whose apv_stat is 'APVD'. 'PEND' and 'FAIL' are tested by
    ''' the neighbouring functions, and any other value makes all three return False.
    ''' </summary>
    Public Function PO_NO_IsApproved(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        PO_NO_IsApproved = False
        Try
            strSQL = "SELECT po_no FROM gpu112 " & _
                     "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "' AND apv_stat='APVD'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                PO_NO_IsApproved = True
            Else
                PO_NO_IsApproved = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the active PO's apv_stat is 'FAIL'. Like the other approval checks it
    ''' ignores the PO type.
    ''' </summary>
    Public Function PO_NO_IsRejected(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        PO_NO_IsRejected = False
        Try
            strSQL = "SELECT po_no FROM gpu112 " & _
                     "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "' AND apv_stat='FAIL'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                PO_NO_IsRejected = True
            Else
                PO_NO_IsRejected = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True only for an approved PO that also passes the prn_dat test, so an unapproved PO
    ''' gives False whatever its prn_dat holds.
    ''' </summary>
    Public Function PO_NO_IsPrinted(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        PO_NO_IsPrinted = False
        Try
            ' Rows whose prn_dat equals '00000000' are excluded, and so are rows where prn_dat is
            ' NULL, because an Oracle <> comparison with NULL is never true.
            strSQL = "SELECT po_no FROM gpu112 " & _
                     "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "' AND apv_stat='APVD' AND prn_dat<>'00000000'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                PO_NO_IsPrinted = True
            Else
                PO_NO_IsPrinted = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True for an approved, active PO whose dlv_stat is anything other than 'PEND'. An
    ''' unapproved PO is False even if its dlv_stat has moved on.
    ''' </summary>
    Public Function PO_NO_IsDelivered(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        PO_NO_IsDelivered = False
        Try
            ' As with prn_dat, a NULL dlv_stat fails the <> test and gives False.
            strSQL = "SELECT po_no FROM gpu112 " & _
                     "WHERE actflg='A' AND po_no='" & Replace(po_no, "'", "''") & "' AND apv_stat='APVD' AND dlv_stat<>'PEND'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                PO_NO_IsDelivered = True
            Else
                PO_NO_IsDelivered = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Counts the active, non-'M' receiving notes for the PO, then counts how many of them still
    ''' have pl_stat 'PEND'. It returns False when the two counts are equal and True otherwise.
    ''' Example: 3 notes with 3 pending gives False, 3 notes with 2 pending gives True, and a PO
    ''' with no such notes gives 0 = 0 and so False.
    ''' </summary>
    Public Function PO_NO_HasBeenPaidUponRN(ByVal po_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        Dim lngOfRN As Integer = 0
        Dim lngOfRN_with_PL As Integer = 0
        ' Starts as True, so a failed query reports the PO as paid upon.
        PO_NO_HasBeenPaidUponRN = True
        Try
            ' COUNT without GROUP BY always returns exactly one row, even when nothing matches.
            ' That is why Read is called without checking its result and Item(0) can be converted
            ' directly.
            strSQL = "SELECT COUNT(rn_no) FROM gpu114 WHERE actflg = 'A' AND po_no = '" & Replace(po_no, "'", "''") & "' AND rn_type <> 'M'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            drTemp.Read()
            lngOfRN = CInt(drTemp.Item(0))
            drTemp.Close()

            ' This uses the same filter as the first count plus pl_stat 'PEND', so it counts a
            ' subset of those notes. A note whose pl_stat is NULL is counted only in the first
            ' query, so it alone makes the result True.
            strSQL = "SELECT COUNT(rn_no) FROM gpu114 WHERE actflg = 'A' AND po_no = '" & Replace(po_no, "'", "''") & "' AND rn_type <> 'M' AND pl_stat = 'PEND'"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            drTemp.Read()
            lngOfRN_with_PL = CInt(drTemp.Item(0))
            drTemp.Close()

            ' Equal counts mean every counted note is still pending, which includes the case where
            ' there are no notes at all.
            If lngOfRN_with_PL = lngOfRN Then
                PO_NO_HasBeenPaidUponRN = False
            Else
                PO_NO_HasBeenPaidUponRN = True
            End If
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
#End Region

#Region "Check Existence of Record in Receiving Note"
    ''' <summary>
    ''' Works like PO_NO_IsExisted but against gpu114, matching rn_no and, when it is given,
    ''' rn_type. An empty rn_type matches the number under any type.
    ''' </summary>
    Public Function RN_NO_IsExisted(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsExisted = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsExisted = True
            Else
                RN_NO_IsExisted = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Looks for a gpu114 row flagged actflg 'D' instead of 'A'. With an empty type, a number that
    ''' has rows with both flags answers True here and also to RN_NO_IsExisted.
    ''' </summary>
    Public Function RN_NO_HasBeenDeleted(ByVal v_rn_type As String, ByVal v_rn_no As String) As Boolean
        RN_NO_HasBeenDeleted = False
        Dim drRN As OracleDataReader
        Try
            If v_rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='D' AND rn_no='" & Replace(v_rn_no, "'", "''") & "'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='D' AND rn_type='" & Replace(v_rn_type, "'", "''") & "' " & _
                         "AND rn_no='" & Replace(v_rn_no, "'", "''") & "'"
            End If
            ' The reader comes from GetOracleDataReader with cnnPCPACK, not from a local
            ' OracleCommand. Only its HasRows is used, and it is closed before the function
            ' returns normally.
            drRN = GetOracleDataReader(strSQL, cnnPCPACK)
            If drRN.HasRows Then
                RN_NO_HasBeenDeleted = True
            Else
                RN_NO_HasBeenDeleted = False
            End If
            drRN.Close()
            drRN = Nothing
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
    ''' <summary>
    ''' Looks up the receiving note's po_no in gpu114 through a subquery, then checks that an active
    ''' PO with that number has apv_stat 'APVD'.
    ''' </summary>
    Public Function RN_NO_IsPOApproved(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsPOApproved = False
        Try
            If rn_type = "" Then
                ' The subquery is compared with =, so if it returns more than one row Oracle
                ' raises an error, the Catch shows it, and the result is False. With an empty
                ' rn_type this happens when the same rn_no exists under several types. The inner
                ' lookup has no actflg filter, so rows flagged 'D' count too. An empty subquery
                ' matches nothing and gives False.
                strSQL = "SELECT po_no FROM gpu112 " & _
                         "WHERE actflg = 'A' AND po_no = " & _
                         "(SELECT po_no FROM gpu114 WHERE rn_no = '" & Replace(rn_no, "'", "''") & "') " & _
                         "AND apv_stat = 'APVD'"
            Else
                ' Adding rn_type to the inner lookup narrows it to a single note type.
                strSQL = "SELECT po_no FROM gpu112 " & _
                         "WHERE actflg = 'A' AND po_no = " & _
                         "(SELECT po_no FROM gpu114 WHERE rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no = '" & Replace(rn_no, "'", "''") & "') " & _
                         "AND apv_stat = 'APVD'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsPOApproved = True
            Else
                RN_NO_IsPOApproved = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when the note is active and its acpt_loc is one of the sec_code values that
    ''' gpu502 lists for this uname with rn_flg 'Y'. A user with no such rows gives an empty IN set
    ''' and so False.
    ''' </summary>
    Public Function RN_NO_IsAccessible(ByVal rn_type As String, ByVal rn_no As String, ByVal uname As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsAccessible = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND acpt_loc IN " & _
                         "(SELECT sec_code FROM gpu502 WHERE uname='" & Replace(uname, "'", "''") & "' AND rn_flg='Y')"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND acpt_loc IN " & _
                         "(SELECT sec_code FROM gpu502 WHERE uname='" & Replace(uname, "'", "''") & "' AND rn_flg='Y')"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsAccessible = True
            Else
                RN_NO_IsAccessible = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Picks the delivery status to require by type. An empty type, or any type other than 'M',
    ''' needs dlv_stat 'FULL', while 'M' needs 'DLVD'.
    ''' </summary>
    Public Function RN_NO_IsFullyDelivered(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsFullyDelivered = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='FULL'"
            ElseIf rn_type = "M" Then
                ' For 'M' the type is not added to the filter, so any active note with this number
                ' and dlv_stat 'DLVD' matches, whatever its rn_type.
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='DLVD'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                        "WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='FULL'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsFullyDelivered = True
            Else
                RN_NO_IsFullyDelivered = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when dlv_stat is 'PART'. Unlike the full-delivery check, 'M' gets no special
    ''' branch here and is matched as a normal type.
    ''' </summary>
    Public Function RN_NO_IsPartlyDelivered(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsPartlyDelivered = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='PART'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                        "WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='PART'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsPartlyDelivered = True
            Else
                RN_NO_IsPartlyDelivered = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when dlv_stat is 'PEND'. A note whose status is 'FULL', 'PART', 'DLVD' or NULL
    ''' answers False.
    ''' </summary>
    Public Function RN_NO_IsPendingDelivery(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsPendingDelivery = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='PEND'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                        "WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND dlv_stat='PEND'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsPendingDelivery = True
            Else
                RN_NO_IsPendingDelivery = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' pl_stat&lt;&gt;'PEND' accepts any non-pending value, including 'FULL', but excludes NULL.
    ''' RN_NO_IsFullyPaymentClosed is the narrower test for 'FULL' alone.
    ''' </summary>
    Public Function RN_NO_IsPaymentClosed(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsPaymentClosed = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND pl_stat<>'PEND'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND pl_stat<>'PEND'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsPaymentClosed = True
            Else
                RN_NO_IsPaymentClosed = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Returns True only when pl_stat is exactly 'FULL'. A note for which RN_NO_IsPaymentClosed is
    ''' True can still be False here.
    ''' </summary>
    Public Function RN_NO_IsFullyPaymentClosed(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsFullyPaymentClosed = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND pl_stat = 'FULL'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND pl_stat = 'FULL'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsFullyPaymentClosed = True
            Else
                RN_NO_IsFullyPaymentClosed = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function

    ''' <summary>
    ''' Returns True when inv_stat is 'FULL'. The type handling matches the other receiving-note
    ''' checks.
    ''' </summary>
    Public Function RN_NO_IsFullyInvoiced(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsFullyInvoiced = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND inv_stat='FULL'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND inv_stat='FULL'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsFullyInvoiced = True
            Else
                RN_NO_IsFullyInvoiced = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Returns True when inv_stat is 'PEND'. This and RN_NO_IsFullyInvoiced can both be False for
    ''' one note when inv_stat holds some other value.
    ''' </summary>
    Public Function RN_NO_IsPendingInvoice(ByVal rn_type As String, ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_IsPendingInvoice = False
        Try
            If rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND inv_stat='PEND'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 WHERE actflg='A' AND rn_type='" & Replace(rn_type, "'", "''") & "' AND rn_no='" & Replace(rn_no, "'", "''") & "' AND inv_stat='PEND'"
            End If
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_IsPendingInvoice = True
            Else
                RN_NO_IsPendingInvoice = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Takes no type, so it matches rn_no across all types. It returns True when any of the four
    ''' tables has an active row for the note with btv_stat 'VCHD'.
    ''' </summary>
    Public Function RN_NO_HasBeenVouchered(ByVal rn_no As String) As Boolean
        Dim cmdTemp As OracleCommand
        Dim drTemp As OracleDataReader
        RN_NO_HasBeenVouchered = False
        Try
            ' In each branch the WHERE fixes btv_stat to 'VCHD', and GROUP BY then folds that
            ' branch to at most one row. UNION removes duplicates across branches, so the result
            ' has zero rows or one. Example: two matching rows in gpu115 and one in gpu118 give a
            ' single row, and the answer is True.
            strSQL = "SELECT btv_stat " & _
                     "FROM gpu115 WHERE actflg = 'A' AND rn_no = '" & Replace(rn_no, "'", "''") & "' AND " & _
                     "btv_stat = 'VCHD' " & _
                     "GROUP BY btv_stat " & _
                     "UNION " & _
                     "SELECT btv_stat " & _
                     "FROM gpu117 WHERE actflg = 'A' AND rn_no = '" & Replace(rn_no, "'", "''") & "' AND " & _
                     "btv_stat = 'VCHD' " & _
                     "GROUP BY btv_stat " & _
                     "UNION " & _
                     "SELECT btv_stat " & _
                     "FROM gpu118 WHERE actflg = 'A' AND rn_no = '" & Replace(rn_no, "'", "''") & "' AND " & _
                     "btv_stat = 'VCHD' " & _
                     "GROUP BY btv_stat " & _
                     "UNION " & _
                     "SELECT btv_stat " & _
                     "FROM gpu119 WHERE actflg = 'A' AND rn_no = '" & Replace(rn_no, "'", "''") & "' AND " & _
                     "btv_stat = 'VCHD' " & _
                     "GROUP BY btv_stat"
            cmdTemp = New OracleCommand(strSQL, cnnPCPACK)
            drTemp = cmdTemp.ExecuteReader
            If drTemp.HasRows Then
                RN_NO_HasBeenVouchered = True
            Else
                RN_NO_HasBeenVouchered = False
            End If
            drTemp.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
        cmdTemp = Nothing
        drTemp = Nothing
    End Function
    ''' <summary>
    ''' Returns True when an active note has chk_stat 'CHKD'. Like RN_NO_HasBeenDeleted it reads
    ''' through GetOracleDataReader, but it requires actflg 'A'.
    ''' </summary>
    Public Function RN_NO_HasBeenCheckedAfterEntry(ByVal v_rn_type As String, ByVal v_rn_no As String) As Boolean
        RN_NO_HasBeenCheckedAfterEntry = False
        Dim drRN As OracleDataReader
        Try
            If v_rn_type = "" Then
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_no='" & Replace(v_rn_no, "'", "''") & "' AND chk_stat='CHKD'"
            Else
                strSQL = "SELECT rn_no FROM gpu114 " & _
                         "WHERE actflg='A' AND rn_type='" & Replace(v_rn_type, "'", "''") & "' " & _
                         "AND rn_no='" & Replace(v_rn_no, "'", "''") & "' AND chk_stat='CHKD'"
            End If
            ' Only HasRows is checked, so several matching rows under different types still give a
            ' single True.
            drRN = GetOracleDataReader(strSQL, cnnPCPACK)
            If drRN.HasRows Then
                RN_NO_HasBeenCheckedAfterEntry = True
            Else
                RN_NO_HasBeenCheckedAfterEntry = False
            End If
            drRN.Close()
        Catch exp As Exception
            MsgBox(exp.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)
        End Try
    End Function
#End Region


End Module
