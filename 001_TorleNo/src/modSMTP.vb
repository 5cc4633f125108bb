Module modSMTP

    ''' <summary>
    ''' Reply codes are held as comma-separated lists, one per command and outcome: _S means
    ''' success, _I intermediate, and _F and _E failure. A server reply is checked by looking up its
    ''' three-digit code in the matching list.
    ''' </summary>
    Public Const RETCODESMTPCONN_S = "220" ' good return code
    Public Const RETCODESMTPCONN_F = "421" ' system not available (temporary situation)
    Public Const RETCODESMTPHELO_S = "250" ' success
    Public Const RETCODESMTPHELO_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPAUTH_S = "334,235" ' success authentication was accepted 
    Public Const RETCODESMTPAUTH_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPMAIL_S = "250" ' success
    Public Const RETCODESMTPMAIL_F = "552,451,452" ' application error
    Public Const RETCODESMTPMAIL_E = "500,501,421" ' error presentation layer rules
    Public Const RETCODESMTPRCPT_S = "250,251" ' success
    Public Const RETCODESMTPRCPT_F = "550,551,552,553,450,451,452" ' application error
    Public Const RETCODESMTPRCPT_E = "500,501,503,421" ' error presentation layer rules
    Public Const RETCODESMTPDATA_S = "250" ' success queued on server
    Public Const RETCODESMTPDATA_I = "354" ' success intermediate, waiting for data
    Public Const RETCODESMTPDATA_IS = "250" ' success intermediate, server accepts data
    Public Const RETCODESMTPDATA_IF = "500,501,503,552,554,451,452" ' application error
    Public Const RETCODESMTPDATA_F = "451,554" ' application error
    Public Const RETCODESMTPDATA_E = "500,501,503,421" ' error presentation layer rules
    Public Const RETCODESMTPRSET_S = "250" ' success
    Public Const RETCODESMTPRSET_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPSEND_S = "250" ' success
    Public Const RETCODESMTPSEND_F = "552,451,452" ' application error
    Public Const RETCODESMTPSEND_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPSOML_S = "250" ' success
    Public Const RETCODESMTPSOML_F = "552,451,452" ' application error
    Public Const RETCODESMTPSOML_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPSAML_S = "250" ' success
    Public Const RETCODESMTPSAML_F = "552,451,452" ' application error
    Public Const RETCODESMTPSAML_E = "500,501,504,421" ' error presentation layer rules
    Public Const RETCODESMTPVRFY_S = "250,251" ' success
    Public Const RETCODESMTPVRFY_F = "550,551,553" ' application error
    Public Const RETCODESMTPVRFY_E = "500,501,502,504,421" ' error presentation layer rules
    Public Const RETCODESMTPEXPN_S = "250" ' success
    Public Const RETCODESMTPEXPN_F = "550" ' application error
    Public Const RETCODESMTPEXPN_E = "500,501,502,504,421" ' error presentation layer rules
    Public Const RETCODESMTPHELP_S = "211,214" ' success
    Public Const RETCODESMTPHELP_E = "500,501,502,504,421" ' error presentation layer rules
    Public Const RETCODESMTPNOOP_S = "250" ' success
    Public Const RETCODESMTPNOOP_E = "500,421" ' error presentation layer rules
    Public Const RETCODESMTPQUIT_S = "221" ' success
    Public Const RETCODESMTPQUIT_E = "500" ' error presentation layer rules
    Public Const RETCODESMTPTURN_S = "250" ' success
    Public Const RETCODESMTPTURN_F = "502" ' application error
    Public Const RETCODESMTPTURN_E = "500,503" ' error presentation layer rules

    ''' <summary>
    ''' Returns everything after the first '@', so 'a@b@c' gives 'b@c'. With no '@' it returns
    ''' '(unknown)'.
    ''' </summary>
    Public Function GetMailDomainName(ByVal MailAddress As String) As String
        Dim vAtPos As Object
        vAtPos = InStr(1, MailAddress, "@", CompareMethod.Binary)
        If vAtPos > 0 Then
            GetMailDomainName = Mid(MailAddress, vAtPos + 1)
        Else
            GetMailDomainName = "(unknown)"
        End If
    End Function

    ''' <summary>
    ''' Parses '"Name" &lt;address&gt;'. The address is read between the first '&lt;' and the first
    ''' '&gt;', and the name between the first two double quotes. The result is -1 for a valid
    ''' address and 0 otherwise.
    ''' </summary>
    Public Function GetEMailAddress(ByVal RequestData As Object, ByRef SMTPAddress As Object, ByRef RecipientName As Object) As Integer
        Dim lngLeftBrace As Object
        Dim lngRightBrace As Object

        lngLeftBrace = InStr(1, CStr(RequestData), "<")
        lngRightBrace = InStr(1, CStr(RequestData), ">")
        GetEMailAddress = -1
        If lngLeftBrace > 0 And lngRightBrace > 0 Then
            SMTPAddress = Mid(CStr(RequestData), lngLeftBrace + 1, lngRightBrace - lngLeftBrace - 1)
            GetEMailAddress = ValidSMTPAddress(SMTPAddress)
            lngLeftBrace = InStr(1, CStr(RequestData), """")
            lngRightBrace = InStr(lngLeftBrace + 1, CStr(RequestData), """")
            If lngLeftBrace > 0 Then
                If lngRightBrace > 0 Then
                    RecipientName = Mid(CStr(RequestData), lngLeftBrace + 1, lngRightBrace - lngLeftBrace - 1)
                Else
                    ' An opening quote with no closing one makes the result 0, even when the
                    ' address is valid.
                    GetEMailAddress = 0
                End If
            End If
        ElseIf lngLeftBrace = 0 And lngRightBrace = 0 Then
            ' With no angle brackets RequestData is not parsed; the SMTPAddress passed in by the
            ' caller is checked instead.
            GetEMailAddress = ValidSMTPAddress(SMTPAddress)
        Else
            ' Having only one of '<' and '>' counts as invalid.
            GetEMailAddress = 0
        End If
    End Function
    Public Function ValidSMTPAddress(ByVal SMTPAddress As Object) As Integer
        ValidSMTPAddress = SMTPAddress Like "*@*.*"
    End Function

End Module
