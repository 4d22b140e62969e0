Imports MinoLix.Web.BusinessObjects

Namespace MinoLix.Web.Views
    ''' <summary>
    ''' The presenter only assigns the WriteOnly members; UserID is the only one the view can also
    ''' read back.
    ''' </summary>
    Public Interface IMembershipView
        WriteOnly Property IsExistingUser As Boolean
        WriteOnly Property LoginResult As UserLogin
        WriteOnly Property LoginUserInformation As UserInformation
        Property UserID As String
    End Interface

    ''' <summary>
    ''' SubmissionInfo may never be assigned, because ReceiptPresenter sets it only when a matching
    ''' row exists.
    ''' </summary>
    Public Interface IReceiptView
        WriteOnly Property SubmissionInfo As SubmissionInformation
        Property CartID As Integer
        Property SubmissionID As Integer
    End Interface
End Namespace
