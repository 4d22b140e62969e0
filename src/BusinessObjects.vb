Namespace MinoLix.Web.BusinessObjects
    ''' <summary>
    ''' MembershipPresenter looks LoginName up only when LoginStatus is Success; an UnVerifiedLogin
    ''' leaves its view untouched.
    ''' </summary>
    Public Class UserLogin
        Public Enum Status
            UnVerifiedLogin
            Success
        End Enum

        Public Property LoginName As String
        Public Property LoginStatus As Status
    End Class

    Public Class UserInformation
        ''' <summary>
        ''' Holds the text form of the Membership user's ProviderUserKey.
        ''' </summary>
        Public Property UserID As String
    End Class

    ''' <summary>
    ''' ReceiptPresenter needs SubmissionID, CartID and UserID to match one Submissions row
    ''' together; a wrong value in any of them finds nothing.
    ''' </summary>
    Public Class Step3Values
        Public Property CartID As Integer
        Public Property UserID As String
        Public Property SubmissionID As Integer
        Public Property CreateUser As String
    End Class

    ''' <summary>
    ''' Filled from one Submissions row by ReceiptPresenter, each column through ToString, so a NULL
    ''' column becomes an empty string. SubmissionID comes from the request arguments, and
    ''' DocumentSubmitMethodType from the SubmissionMethod name.
    ''' </summary>
    Public Class SubmissionInformation
        Public Property SubmissionID As Integer
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Address As String
        Public Property City As String
        Public Property StProv As String
        Public Property PostalCode As String
        Public Property Phone As String
        Public Property POBox As String
        Public Property VehicleYear As String
        Public Property VehicleMake As String
        Public Property VehicleModel As String
        Public Property TireModel As String
        Public Property TireSize As String
        Public Property DocumentSubmitMethodType As String
        Public Property ObsaliaPromotionNumber As String
    End Class
End Namespace
