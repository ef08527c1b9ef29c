' Reads embedded resources from the running executable as text, a bitmap or a raw stream, and
' sends HTML e-mail over SMTP. NotifyByEmail looks up the sender's and receiver's addresses and
' the receiver's preference flag in svc006 through the shared cnnPCPACK connection. It checks both
' addresses with IsValidEmailAddress and passes them to SendEmail only when the flag is "Y".
' SendEmail shows its own send failures only when asked to; NotifyByEmail always shows lookup
' failures. The module-level strSQL is overwritten by each query here.
Imports System.Resources
Imports System.Net.Mail
Imports System.IO

Module Email
    ''' <summary>
    ''' Get the text file resource
    ''' </summary>
    ''' <remarks>Text file resource is treated as an embedded resource</remarks>
    Public Function GetResource(ByVal ResourceName As String) As String
        Dim assem As Reflection.Assembly
        ' The assembly is loaded from the executable path on every call. ResourceName must be the
        ' full manifest resource name.
        assem = Reflection.Assembly.LoadFrom(Application.ExecutablePath)
        Dim resourceStream As IO.Stream = assem.GetManifestResourceStream(ResourceName)

        Dim contents As String = ""
        ' A missing resource gives an empty string rather than Nothing, so callers cannot tell it
        ' apart from an empty file.
        If Not (resourceStream Is Nothing) Then
            Dim reader As New StreamReader(resourceStream)
            contents = reader.ReadToEnd()
            ' Closing the reader also closes the underlying resource stream.
            reader.Close()
        End If
        Return contents
    End Function


    Public Function GetImgResource(ByVal ResourceName As String) As Bitmap
        Dim imgFromResource As Bitmap
        Dim assem As Reflection.Assembly
        assem = Reflection.Assembly.LoadFrom(Application.ExecutablePath)
        Dim resourceStream As IO.Stream = assem.GetManifestResourceStream(ResourceName)

        ' When the resource is not found, imgFromResource is never assigned and the function
        ' returns Nothing.
        If Not (resourceStream Is Nothing) Then
            Dim reader As New StreamReader(resourceStream)
            ' The copy does not depend on the stream, so the stream can be closed.
            Using tmpImg As New Bitmap(resourceStream)
                imgFromResource = New Bitmap(tmpImg)
            End Using
            ' Closing the reader here closes the resource stream that tmpImg was read from.
            reader.Close()
        End If
        Return imgFromResource

    End Function

    Public Function GetStreamResource(ByVal ResourceName As String) As IO.Stream
        Dim assem As Reflection.Assembly
        assem = Reflection.Assembly.LoadFrom(Application.ExecutablePath)
        ' The open stream is handed to the caller, who must close it. It is Nothing when no
        ' resource has that name.
        Dim resourceStream As IO.Stream = assem.GetManifestResourceStream(ResourceName)

        Return resourceStream

    End Function

    ''' <summary>
    ''' Hàm gửi e-mail
    ''' </summary>
    ''' <param name="SenderAdd">Địa chỉ mail gửi</param>
    ''' <param name="RecepientAdd">Địa chỉ mail nhận</param>
    ''' <param name="Subject">Tiêu đề</param>
    ''' <param name="Body">Nội dung</param>
    Public Sub SendEmail(ByVal SenderAdd As String, ByVal RecepientAdd As String, _
                        ByVal Subject As String, ByVal Body As String, _
                        Optional ByVal v_show_sending_error As Boolean = False, _
                        Optional ByVal BccAdd As String = "", _
                        Optional ByVal resource As LinkedResource = Nothing)
        Dim msg As MailMessage
        Dim emailClient As SmtpClient
        Dim view As AlternateView

        Try
            ' The string constructor parses both addresses, and a malformed one throws. That
            ' exception is handled by the Catch below like any send failure.
            msg = New MailMessage(SenderAdd, RecepientAdd)

            msg.IsBodyHtml = True
            msg.BodyEncoding = System.Text.Encoding.UTF8
            msg.Subject = Subject

            ' Each ";"-separated entry is added as is. Empty entries, such as one left by a
            ' trailing ";", are skipped.
            If BccAdd <> "" Then
                Dim addresses() As String = BccAdd.Split(CChar(";"))
                For Each address As String In addresses
                    If address.Trim <> "" Then msg.Bcc.Add(address)
                Next
            End If

            ' The body goes only into an HTML alternate view because linked resources attach to a
            ' view. Embedded images are then referenced from the HTML by their Content-ID.
            view = AlternateView.CreateAlternateViewFromString(Body, System.Text.Encoding.UTF8, "text/html")
            'Nếu có ảnh nhúng vào email
            If Not resource Is Nothing Then
                view.LinkedResources.Add(resource)
            End If
            msg.AlternateViews.Add(view)

            ' strMailServer is used as the SMTP host, with the client's default port.
            emailClient = New SmtpClient(strMailServer)
            emailClient.Send(msg)
        Catch ex As Exception
            ' With the flag off, every failure in building or sending the message is silent and
            ' the caller gets no signal.
            If v_show_sending_error Then
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
            End If
        End Try

        msg = Nothing
        emailClient = Nothing
    End Sub

    ''' <summary>
    ''' Send notice to reciever by email
    ''' </summary>
    ''' <param name="v_to_uname">receiver's loggin-name</param>
    ''' <param name="v_from_uname">sender's loggin-name</param>
    ''' <param name="v_subject">notification's subject</param>
    ''' <param name="v_body">notification's body</param>
    Public Sub NotifyByEmail(ByVal v_from_uname As String, _
                            ByVal v_to_uname As String, _
                            ByVal v_subject As String, _
                            ByVal v_body As String, _
                            ByVal v_show_sending_error As Boolean)

        Dim from_email, to_email, to_pref As String
        Dim cmdTmp As OracleClient.OracleCommand
        Dim drTmp As OracleClient.OracleDataReader = Nothing

        Try
            ' a. Get sender (from_uname) email_address
            strSQL = "SELECT email_address" _
                   & " FROM svc006" _
                   & " WHERE uname=:uname"
            ' The reader is opened on a fresh command bound by name to :uname, so the user name is
            ' never concatenated into the SQL.
            cmdTmp = New OracleClient.OracleCommand(strSQL, cnnPCPACK)
            cmdTmp.Parameters.AddWithValue("uname", v_from_uname)
            drTmp = cmdTmp.ExecuteReader
            ' With no row or a NULL address, from_email stays Nothing and fails the check below.
            If drTmp.Read() AndAlso Not IsDBNull(drTmp(0)) Then from_email = drTmp(0)
            drTmp.Close()

            ' b. Get receiver (to_uname) email_address & its prefered option
            strSQL = "SELECT email_address,rec_ntf_eml_gpu" _
                   & " FROM svc006" _
                   & " WHERE uname=:uname"
            cmdTmp = New OracleClient.OracleCommand(strSQL, cnnPCPACK)
            cmdTmp.Parameters.AddWithValue("uname", v_to_uname)
            drTmp = cmdTmp.ExecuteReader
            ' The result of Read is not checked. If the receiver has no row, the column reads
            ' below throw and the outer Catch reports it.
            drTmp.Read()
            to_email = drTmp("EMAIL_ADDRESS")
            to_pref = drTmp("REC_NTF_EML_GPU")
            drTmp.Close()

            cmdTmp = Nothing
            drTmp = Nothing


            ' If the sender's email address has some problems
            If Not IsValidEmailAddress(from_email) Then
                If v_show_sending_error Then
                    MsgBox("Không gửi được thông báo bằng e-mail cho người nhận(" & v_to_uname & ") vì địa chỉ e-mail của người gửi(" & v_from_uname & ") không hợp lệ.", _
                           MsgBoxStyle.Exclamation, strMsgBox_Title)
                End If

            ' If the receiver's email address has some problems
            ElseIf Not IsValidEmailAddress(to_email) Then
                If v_show_sending_error Then
                    MsgBox("Không gửi được thông báo bằng e-mail cho người nhận(" & v_to_uname & ") vì địa chỉ e-mail của người nhận(" & v_to_uname & ") không hợp lệ.", _
                           MsgBoxStyle.Exclamation, strMsgBox_Title)
                End If

            ' Send a notice to the receiver if e-mail is his/her prefered communication method
            ElseIf to_pref = "Y" Then
                SendEmail(from_email, to_email, v_subject, v_body, v_show_sending_error)
            End If

        Catch excError As Exception
            ' This closes a reader left open when a read or a conversion failed part way.
            If Not IsNothing(drTmp) Then drTmp.Close()
            ' This message box is shown whatever v_show_sending_error says.
            MsgBox(excError.ToString, MsgBoxStyle.Critical, strMsgBox_ErrorMsg)

        End Try

        from_email = Nothing
        to_email = Nothing
        to_pref = Nothing

    End Sub

    ''' <summary>
    ''' function to validate the email address
    ''' </summary>
    ''' <param name="strEmail">email add</param>
    ''' <returns>boolean</returns>
    Public Function IsValidEmailAddress(ByVal strEmail As String) As Boolean
        Dim strMessage As String = ""
        Dim boolresult As Boolean = True
        Dim tmpstr As String = strEmail
        Dim tmpCount As Long

        Do While InStr(1, tmpstr, ".") <> 0
            tmpstr = Right(tmpstr, Len(tmpstr) - InStr(1, tmpstr, "."))
        Loop

        ' Nothing compares equal to "" in Visual Basic, so a missing address fails here. Only the
        ' first failing test in this chain takes effect, so the length check is reached only after
        ' the ending passes EXTisOK.
        If strEmail = "" Then
            boolresult = False
            strMessage = strMessage & "<BR>You did not enter an email address!"
        ElseIf InStr(1, strEmail, "@") = 0 Then
            boolresult = False
            strMessage = strMessage & "<BR>Your email address does not contain an @ sign."
        ElseIf InStr(1, strEmail, "@") = 1 Then
            boolresult = False
            strMessage = strMessage & "<BR>Your @ sign can not be the first character in your email address!"
        ElseIf InStr(1, strEmail, "@") = Len(strEmail) Then
            boolresult = False
            strMessage = strMessage & "<BR>Your @sign can not be the last character in your email address!"
        ElseIf EXTisOK(tmpstr) = False Then
            boolresult = False
            strMessage = strMessage & "<BR>Your email address is not carrying a valid ending!"
            strMessage = strMessage & "<BR>It must be one of the following..."
            strMessage = strMessage & "<BR>.com, .net, .gov, .org, .edu, .biz, .tv Or included country's assigned country code"
        ElseIf Len(strEmail) < 6 Then
            boolresult = False
            strMessage = strMessage & "<BR>Your email address is shorter than 6 characters which is impossible."
        End If

        tmpstr = strEmail
        Do While InStr(1, tmpstr, "@") <> 0
            tmpCount = tmpCount + 1
            tmpstr = Right(tmpstr, Len(tmpstr) - InStr(1, tmpstr, "@"))
        Loop
        If tmpCount > 1 Then
            boolresult = False
            strMessage = strMessage & "<BR>You have more than 1 @ sign in your email address"
        End If

        Return boolresult

    End Function
End Module
