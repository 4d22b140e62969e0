' Stand-in for SQL Server's profile provider: reads each visitor's profile values, as text, from the
' Profiles table of the site's database. Members that no job calls throw NotSupportedException.
Imports MinoLix.Web.Presenters

Public Class SiteProfileProvider
    Inherits ProfileProvider

    Public Overrides Property ApplicationName As String

    Public Overrides Function GetPropertyValues(ByVal context As SettingsContext, ByVal properties As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim stored As New Dictionary(Of String, String)
        Using connection As DbConnection = SiteDatabase.Open(), command As DbCommand = connection.CreateCommand()
            ' Rows are matched on UserName alone, and ApplicationName is never used, unlike
            ' SqlProfileProvider, which keeps each application's profiles apart.
            command.CommandText = "SELECT PropertyName, PropertyValue FROM Profiles WHERE UserName = @UserName"
            SiteDatabase.AddParameter(command, "@UserName", context("UserName"))
            Using reader As DbDataReader = command.ExecuteReader()
                While reader.Read()
                    stored(reader.GetString(0)) = reader.GetString(1)
                End While
            End Using
        End Using
        Dim values As New SettingsPropertyValueCollection()
        For Each profileProperty As SettingsProperty In properties
            ' Stored as text, so read back as text whatever the profile section says.
            Dim value As New SettingsPropertyValue(New SettingsProperty(profileProperty) With {.SerializeAs = SettingsSerializeAs.String})
            If stored.ContainsKey(profileProperty.Name) Then value.SerializedValue = stored(profileProperty.Name)
            values.Add(value)
        Next
        Return values
    End Function

    Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyValueCollection)
        ' Saving throws here, while SqlProfileProvider writes the values to the database, so
        ' saving a changed profile fails.
        Throw New NotSupportedException()
    End Sub

    Public Overrides Function DeleteProfiles(ByVal profiles As ProfileInfoCollection) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteProfiles(ByVal usernames() As String) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As Date) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetNumberOfInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As Date) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As Date, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindProfilesByUserName(ByVal authenticationOption As ProfileAuthenticationOption, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindInactiveProfilesByUserName(ByVal authenticationOption As ProfileAuthenticationOption, ByVal usernameToMatch As String, ByVal userInactiveSinceDate As Date, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function
End Class
