Namespace MinoLix.Web.UI
    ''' <summary>The profile section's inherits type: the values that each visitor's profile holds.</summary>
    Public Class UserProfile
        Inherits ProfileBase

        Public ReadOnly Property CartID As Integer
            Get
                Return CInt(GetPropertyValue("CartID"))
            End Get
        End Property

        Public ReadOnly Property SubmissionID As Integer
            Get
                Return CInt(GetPropertyValue("SubmissionID"))
            End Get
        End Property
    End Class

    Public Class BasePage
        Inherits Page

        ''' <summary>The signed-in visitor's ASP.NET profile.</summary>
        Protected ReadOnly Property Profile As UserProfile
            Get
                Return CType(Context.Profile, UserProfile)
            End Get
        End Property
    End Class
End Namespace
