' Sends an HTML mail through the SMTP host and credentials read from the first ConfigMail row.
' EnviarMail passes its arguments straight to enviaMail, which builds the message with its
' recipients, an optional blind copy to the sender and an optional attachment, then sends it. When
' sending fails, the exception text is kept in sMessage so a caller can show it after a False
' result.
Imports System.Net.Mail

Module mail

    Public sMessage As String

    ''' <summary>
    ''' Ordinal values 0 to 4 index the columns in the order of the SELECT in cargarConfigCorreo, so
    ''' that column list and this enum must change together.
    ''' </summary>
    Private Enum mailConfig
        id
        servidor
        usuario
        email
        password
    End Enum

    Public Function cargarConfigCorreo() As DataTable
        Dim sSql As String
        sSql = "SELECT id, servidor, usuario, email, password"
        sSql = sSql & " FROM ConfigMail"
        Return myADO.getSQL(sSql)
    End Function

    ' returns true if success, false or exception otherwise
    Public Function EnviarMail(ByVal from As String, ByVal sTo As String, ByVal subject As String, ByVal body As String, Optional ByVal attachment As String = "", Optional ByVal bCOO As Boolean = False)
        Return enviaMail(from, sTo, subject, body, attachment, bCOO)
    End Function

    ' returns true if success, false or exception otherwise
    Private Function enviaMail(ByVal from As String, ByVal sTo As String, ByVal subject As String, ByVal body As String, ByVal attachment As String, ByVal bCCO As Boolean)
        Dim att As Attachment
        Dim dtConfigMail As DataTable
        Dim mail As New MailMessage()
        mail.From = New MailAddress(from)
        mail.To.Clear()
        Dim Correos() As String = sTo.Split(","c)

        For a = 0 To Correos.Length - 1
            mail.To.Add(Correos(a))
        Next

        If bCCO = True Then
            mail.Bcc.Add(from)
        End If

        mail.Subject = subject
        mail.Body = body
        mail.IsBodyHtml = True
        mail.Priority = MailPriority.High

        ' add an attachment from the filesystem
        If attachment <> "" Then
            att = New Attachment(attachment)
            mail.Attachments.Add(att)
        End If

        dtConfigMail = cargarConfigCorreo()
        Dim SmtpServer As New SmtpClient
        ' An empty ConfigMail table fails here, before the Try. The same holds for a bad address
        ' or attachment path, so those errors reach the caller instead of a False result.
        SmtpServer.Host = dtConfigMail.Rows(0).Item(mailConfig.servidor)
        SmtpServer.Credentials = New System.Net.NetworkCredential(CStr(dtConfigMail.Rows(0).Item(mailConfig.usuario)), CStr(dtConfigMail.Rows(0).Item(mailConfig.password)))

        Try
            ' Cleared first, so text from an earlier failure does not remain after a successful
            ' send.
            sMessage = ""
            SmtpServer.Send(mail)
            Return True
        Catch ex As Exception
            sMessage = ex.Message
            Return False
        Finally
            ' Releases the attached file and the SMTP connection.
            mail.Dispose()
            SmtpServer.Dispose()
        End Try

    End Function

End Module
