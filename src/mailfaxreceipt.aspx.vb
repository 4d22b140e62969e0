' Shows a signed-in user the receipt for a mail or fax submission, with this page acting as the
' view for a membership presenter and a receipt presenter that Init creates. Load copies the cart
' and submission IDs from the profile. On the first, non-postback load it runs LoadPageData, which
' asks the membership presenter for the user's details and then the receipt presenter for the
' submission data. When SubmissionInfo is set, DisplayUserInfo copies it into the labels. UserID,
' CartID and SubmissionID are mirrored into ViewState, and anonymous requests are redirected to
' the mobile login page.
Imports AppGlobal
Imports System.Configuration
Imports System.Configuration.ConfigurationManager
Imports MinoLix.Web.BusinessObjects
Imports MinoLix.Web.Views
Imports MinoLix.Web.Presenters
Imports MinoLix.Web.UI

Partial Public Class mobile_CydeTec_user_mailfaxreceipt
    Inherits BasePage
    Implements IMembershipView, IReceiptView, System.Web.SessionState.IRequiresSessionState

#Region " Page Controls "


#End Region

#Region " Page Members "
    Private _isExistingUser As Boolean
    Private _userID As String
    Private _cartID As Integer
    Private _submissionID As Integer

    Private membershipPresenter As MembershipPresenter
    Private receiptPresenter As ReceiptPresenter

    Private _uploadRootDirectory As String = "~/cydetec/Obsalia/"
#End Region

#Region " Event Methods "
    ''' <summary>
    ''' Server.ClearError is not called, so the error still goes on to normal ASP.NET error
    ''' handling.
    ''' </summary>
    Protected Sub Obsalia_User_MailFaxReceipt_Error(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Error
        ' do nothing

    End Sub
    Protected Sub Obsalia_User_MailFaxReceipt_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        ' Both presenters get this page as their view, so they must exist before Load calls
        ' LoadPageData.
        Me.membershipPresenter = New MembershipPresenter(Me)
        Me.receiptPresenter = New ReceiptPresenter(Me)

    End Sub
    Protected Sub Obsalia_User_MailFaxReceipt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The decoded site name is joined straight to the text with no separator.
        Me.Page.Title = Server.UrlDecode(ConfigurationManager.AppSettings("CydeTecWebSiteName")) & "Mail/Fax Submission Receipt"

        If Request.IsAuthenticated Then
            ' Returning false stops the link's own navigation, so clicking only opens the print
            ' dialog.
            lnkPrintPage.Attributes.Add("onclick", "window.print(); return false;")

            'cart ID
            If Profile.CartID > 0 Then
                ' This runs on every request, postbacks included, so the profile value replaces
                ' whatever ViewState held.
                Me.CartID = Profile.CartID
            Else
                Me.CartID = 0
            End If

            'Verify Security Receipt token for authorized access to survey
            Dim receipttoken As Integer
            ' A missing or non-numeric token makes TryParse fail, and then the survey rows stay
            ' visible; only the value 1 hides them.
            If Integer.TryParse(Request.QueryString("token"), receipttoken) Then
                If receipttoken = 1 Then
                    'Using apply and sort, we wiil accept.  You can go back to approrpiate landing after survey page
                    Me.trSurvey1.Style("display") = "none"
                    Me.trSurvey2.Style("display") = "none"
                End If
            End If

            If Profile.SubmissionID > 0 Then
                Me.SubmissionID = Profile.SubmissionID
            Else
                Me.SubmissionID = 0
            End If

            If Not Page.IsPostBack Then
                LoadPageData()
            End If
        Else
            ' Passing False avoids aborting the thread, and CompleteRequest skips the later
            ' pipeline events, but the rest of this handler still runs, including the fax number
            ' line below.
            System.Web.HttpContext.Current.Response.Redirect("/mobile/cydetec/Login.aspx", False)
            System.Web.HttpContext.Current.ApplicationInstance.CompleteRequest()
        End If
        Me.lblFaxNumber.Text = ConfigurationManager.AppSettings("FaxNumber")

    End Sub
    Protected Sub btnSurvey_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The relative path resolves against this page's folder.
        Response.Redirect("survey1.aspx")
    End Sub
#End Region

#Region " IMembershipView implementation "
    Public WriteOnly Property IsExistingUser() As Boolean Implements IMembershipView.IsExistingUser
        Set(value As Boolean)
            Me._isExistingUser = value
        End Set
    End Property
    Public WriteOnly Property LoginResult() As UserLogin Implements IMembershipView.LoginResult
        Set(value As UserLogin)
            'do nothing
        End Set
    End Property
    Public WriteOnly Property LoginUserInformation() As UserInformation Implements IMembershipView.LoginUserInformation
        Set(value As UserInformation)
            ' A Nothing value is ignored and leaves any earlier UserID in place.
            If Not value Is Nothing Then
                Me.UserID = value.UserID
            End If
        End Set
    End Property
    Public WriteOnly Property SubmissionInfo() As SubmissionInformation Implements IReceiptView.SubmissionInfo
        Set(value As SubmissionInformation)
            DisplayUserInfo(value)
        End Set
    End Property
#End Region

#Region " IReceiptView interface implementation "
    ' this is the user object defined in the membership provider
    Public Property UserID() As String Implements IMembershipView.UserID
        Get
            ' Fields start empty on each request, so on a postback the value stored in ViewState
            ' by the setter is used instead.
            If Me._userID = "" Then
                _userID = Me.ViewState("UserID")
            End If
            Return _userID
        End Get
        Set(value As String)
            Me._userID = value
            Me.ViewState("UserID") = value
        End Set
    End Property
    Public Property CartID() As Integer Implements IReceiptView.CartID
        Get
            ' Zero is treated as unset. If ViewState has no entry, VB converts Nothing to 0, so
            ' for example a cart never assigned reads back as 0.
            If Me._cartID = 0 Then
                Me._cartID = Me.ViewState("CartID")
            End If
            Return Me._cartID
        End Get
        Set(value As Integer)
            Me._cartID = value
            Me.ViewState("CartID") = value
        End Set
    End Property
    Public Property SubmissionID() As Integer Implements IReceiptView.SubmissionID
        Get
            ' The same zero-as-unset fallback as CartID applies here.
            If Me._submissionID = 0 Then
                Me._submissionID = Me.ViewState("SubmissionID")
            End If
            Return Me._submissionID
        End Get
        Set(value As Integer)
            Me._submissionID = value
            Me.ViewState("SubmissionID") = value
        End Set
    End Property
#End Region

#Region " Methods "
    Protected Sub LoadPageData()
        Dim user As UserLogin
        Dim userArgs As Step3Values
        Diagnostics.CurrentContext.AddTraceInfo(Me.GetType.Name, "LoadPageData", String.Empty)
        user = New UserLogin
        user.LoginName = Page.User.Identity.Name
        ' Forcing Success lets the presenter treat an automatically logged-in user as a verified
        ' login.
        user.LoginStatus = UserLogin.Status.Success   ' have to pass this because when a user is automatically logged in
        ' the UserLogin object's LoginStatus is UnVerifiedLogin
        ' This call will prefill the Registration UI with existing data
        Me.membershipPresenter.GetExistingUserInformation(user)
        ' now get the users' submission information
        userArgs = New Step3Values
        ' CartID holds the profile value that Load stored earlier in the same request.
        userArgs.CartID = Me.CartID    ' assigned by GetExistingUserInfo
        ' UserID is read after the membership call, so any value that call pushed through
        ' LoginUserInformation is included.
        userArgs.UserID = Me.UserID    ' from the code directly above
        userArgs.SubmissionID = Me.SubmissionID
        userArgs.CreateUser = Page.User.Identity.Name
        ' The presenter is told this is a mail/fax apply submission for an online application,
        ' with an empty final argument.
        Me.receiptPresenter.GetSubmissionData(userArgs, AppGlobal.SubmissionMethod.MailFax, False, _
                                   AppGlobal.UrlActions.ReceiptType.OnlineApplication, _
                                   AppGlobal.UrlActions.CampaignOption.Apply, String.Empty)
    End Sub
    ''' <summary>
    ''' submissionInfo must not be Nothing, because every line below reads a member from it.
    ''' </summary>
    Protected Sub DisplayUserInfo(ByVal submissionInfo As SubmissionInformation)
        ' name
        Me.lblFName.Text = submissionInfo.FirstName
        Me.lblLName.Text = submissionInfo.LastName
        Me.lblAddress.Text = submissionInfo.Address
        Me.lblCity.Text = submissionInfo.City
        Me.lblState.Text = submissionInfo.StProv
        Me.lblZipcode.Text = submissionInfo.PostalCode
        Me.lblPhone.Text = submissionInfo.Phone
        Me.lblPoBox.Text = submissionInfo.POBox
        Me.lblVehicleYear.Text = submissionInfo.VehicleYear
        Me.lblVehicleMake.Text = submissionInfo.VehicleMake
        Me.lblVehicleModel.Text = submissionInfo.VehicleModel
        Me.lblTireModel.Text = submissionInfo.TireModel
        Me.lblTireSize.Text = submissionInfo.TireSize
        Me.lblSubmissionType.Text = submissionInfo.DocumentSubmitMethodType
        Me.lblObsaliaPromoNumber.Text = submissionInfo.ObsaliaPromotionNumber

        Me.lblBarCode.Text = "Submission ID: " & submissionInfo.SubmissionID.ToString
        ' The submission ID is kept in session under "upccode" as a string, so it stays available
        ' after this page finishes.
        Session("upccode") = submissionInfo.SubmissionID.ToString

    End Sub

#End Region
End Class
