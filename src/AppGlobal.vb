Namespace AppGlobal
    ''' <summary>
    ''' ReceiptPresenter copies this member's name into DocumentSubmitMethodType with ToString, so
    ''' renaming MailFax changes the submission type the receipt shows.
    ''' </summary>
    Public Enum SubmissionMethod
        MailFax
    End Enum

    Public Class UrlActions
        Public Enum ReceiptType
            OnlineApplication
        End Enum

        Public Enum CampaignOption
            Apply
        End Enum
    End Class
End Namespace

Namespace AppGlobal.Diagnostics
    Public Class CurrentContext
        ''' <summary>Writes a message to the ASP.NET trace of the current request.</summary>
        Public Shared Sub AddTraceInfo(ByVal category As String, ByVal method As String, ByVal message As String)
            ' The method and message are joined with one space; outside a request
            ' HttpContext.Current is Nothing, so this call throws.
            HttpContext.Current.Trace.Write(category, method & " " & message)
        End Sub
    End Class
End Namespace
