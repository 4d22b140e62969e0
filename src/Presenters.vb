Imports AppGlobal
Imports MinoLix.Web.BusinessObjects
Imports MinoLix.Web.Views

Namespace MinoLix.Web.Presenters
    ''' <summary>The site's database, named by the CydeTec connection string.</summary>
    Friend Module SiteDatabase
        ''' <summary>
        ''' Builds the connection through the factory of the provider that the "CydeTec" setting
        ''' names, then opens it. The caller owns the open connection and must dispose it. If the
        ''' setting is missing, setting is Nothing and ProviderName throws.
        ''' </summary>
        Function Open() As DbConnection
            Dim setting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("CydeTec")
            Dim connection As DbConnection = DbProviderFactories.GetFactory(setting.ProviderName).CreateConnection()
            connection.ConnectionString = setting.ConnectionString
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Values travel as named parameters, never as SQL text, and the provider infers each
        ''' parameter's type from its value.
        ''' </summary>
        Sub AddParameter(ByVal command As DbCommand, ByVal name As String, ByVal value As Object)
            Dim parameter As DbParameter = command.CreateParameter()
            parameter.ParameterName = name
            parameter.Value = value
            command.Parameters.Add(parameter)
        End Sub
    End Module

    ''' <summary>
    ''' Results are written into the view's properties rather than returned, so the page reads them
    ''' after the call.
    ''' </summary>
    Public Class MembershipPresenter
        Private ReadOnly view As IMembershipView

        Public Sub New(ByVal view As IMembershipView)
            Me.view = view
        End Sub

        ''' <summary>Looks a signed-in login up in ASP.NET Membership; its ProviderUserKey becomes the view's UserID.</summary>
        Public Sub GetExistingUserInformation(ByVal user As UserLogin)
            ' A login that is not Success is not looked up, and IsExistingUser and
            ' LoginUserInformation keep whatever they held.
            If user.LoginStatus <> UserLogin.Status.Success Then Return
            Dim member As MembershipUser = Membership.GetUser(user.LoginName)
            ' IsExistingUser is set for both outcomes. LoginUserInformation is set only when the
            ' user is found, so a failed lookup leaves any earlier value in place.
            Me.view.IsExistingUser = member IsNot Nothing
            If member IsNot Nothing Then
                Me.view.LoginUserInformation = New UserInformation With {.UserID = member.ProviderUserKey.ToString()}
            End If
        End Sub
    End Class

    Public Class ReceiptPresenter
        Private ReadOnly view As IReceiptView

        Public Sub New(ByVal view As IReceiptView)
            Me.view = view
        End Sub

        ''' <summary>Hands the view the submission that args names for its user; when none matches, the view is left as it is.</summary>
        Public Sub GetSubmissionData(ByVal args As Step3Values, ByVal method As SubmissionMethod, ByVal flag As Boolean,
                                     ByVal receiptType As UrlActions.ReceiptType, ByVal campaign As UrlActions.CampaignOption, ByVal note As String)
            ' Both Using blocks dispose the command and connection even when the early Return
            ' below leaves the method.
            Using connection As DbConnection = SiteDatabase.Open(), command As DbCommand = connection.CreateCommand()
                ' All three conditions must hold at once. A SubmissionID that exists under another
                ' cart or user returns no row, and the page stays blank.
                command.CommandText = "SELECT FirstName, LastName, Address, City, StProv, PostalCode, Phone, POBox, VehicleYear, VehicleMake, " &
                    "VehicleModel, TireModel, TireSize, ObsaliaPromotionNumber FROM Submissions " &
                    "WHERE SubmissionID = @SubmissionID AND CartID = @CartID AND UserID = @UserID"
                SiteDatabase.AddParameter(command, "@SubmissionID", args.SubmissionID)
                SiteDatabase.AddParameter(command, "@CartID", args.CartID)
                SiteDatabase.AddParameter(command, "@UserID", args.UserID)
                Using reader As DbDataReader = command.ExecuteReader()
                    ' Only the first row is read. With no row, SubmissionInfo is never assigned
                    ' and the view keeps its earlier state.
                    If Not reader.Read() Then Return
                    ' DBNull.Value.ToString() gives an empty string, so NULL columns show as
                    ' blank. For SubmissionMethod.MailFax, DocumentSubmitMethodType becomes
                    ' "MailFax".
                    Me.view.SubmissionInfo = New SubmissionInformation With {
                        .SubmissionID = args.SubmissionID,
                        .FirstName = reader("FirstName").ToString(),
                        .LastName = reader("LastName").ToString(),
                        .Address = reader("Address").ToString(),
                        .City = reader("City").ToString(),
                        .StProv = reader("StProv").ToString(),
                        .PostalCode = reader("PostalCode").ToString(),
                        .Phone = reader("Phone").ToString(),
                        .POBox = reader("POBox").ToString(),
                        .VehicleYear = reader("VehicleYear").ToString(),
                        .VehicleMake = reader("VehicleMake").ToString(),
                        .VehicleModel = reader("VehicleModel").ToString(),
                        .TireModel = reader("TireModel").ToString(),
                        .TireSize = reader("TireSize").ToString(),
                        .DocumentSubmitMethodType = method.ToString(),
                        .ObsaliaPromotionNumber = reader("ObsaliaPromotionNumber").ToString()}
                End Using
            End Using
        End Sub
    End Class
End Namespace
