' Stand-in for the SQL Server membership database, which cannot be had here: the users of
' stubs/users.txt (a header line, then a tab-separated line a user), held in memory, so that
' every start of the site begins from that file.
Friend Module UserStore

    Friend ReadOnly Columns As String() = File.ReadAllLines(DataFile)(0).Split(vbTab)
    Friend ReadOnly Users As Dictionary(Of String, String()) = File.ReadAllLines(DataFile).Skip(1).ToDictionary(
        Function(line) line.Split(vbTab)(0), Function(line) line.Split(vbTab), StringComparer.OrdinalIgnoreCase)

    Private Function DataFile() As String
        Return Path.Combine(HttpRuntime.AppDomainAppPath, "../stubs/users.txt")
    End Function

    ' The user's line, when the password is the user's.
    Friend Function Validated(username As String, password As String) As String()
        Dim user As String() = Nothing
        If Users.TryGetValue(username, user) AndAlso user(1) = password Then Return user
        Return Nothing
    End Function

End Module

' Stand-in for SqlMembershipProvider: the members that the site calls, over UserStore.
Public Class FileMembershipProvider
    Inherits MembershipProvider

    ''' <summary>
    ''' Unlike SqlMembershipProvider, a failed check here is not counted toward locking the user
    ''' out, and the password is compared as plain text, not hashed.
    ''' </summary>
    Public Overrides Function ValidateUser(username As String, password As String) As Boolean
        Return Validated(username, password) IsNot Nothing
    End Function

    ''' <summary>
    ''' userIsOnline is ignored, unlike SqlMembershipProvider, which updates the user's
    ''' last-activity date when it is True; here the username also stands as the provider key and
    ''' the e-mail, and every date is Date.MinValue.
    ''' </summary>
    Public Overrides Function GetUser(username As String, userIsOnline As Boolean) As MembershipUser
        Dim user As String() = Nothing
        If Not Users.TryGetValue(username, user) Then Return Nothing
        Return New MembershipUser(Name, user(0), user(0), user(0), user(2), Nothing, True, False,
                                  Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue, Date.MinValue)
    End Function

    Public Overrides Function ChangePassword(username As String, oldPassword As String, newPassword As String) As Boolean
        Dim user As String() = Validated(username, oldPassword)
        If user Is Nothing Then Return False
        ' Only the length is checked here; SqlMembershipProvider also checks the new password
        ' against the non-alphanumeric minimum and the strength expression.
        If newPassword.Length < MinRequiredPasswordLength Then Throw New ArgumentException("The new password is too short.", "newPassword")
        user(1) = newPassword
        Return True
    End Function

    Public Overrides Function ChangePasswordQuestionAndAnswer(username As String, password As String, newPasswordQuestion As String, newPasswordAnswer As String) As Boolean
        Dim user As String() = Validated(username, password)
        If user Is Nothing Then Return False
        user(2) = newPasswordQuestion
        user(3) = newPasswordAnswer
        Return True
    End Function

    ''' <summary>
    ''' SqlMembershipProvider gets and sets its configured application name here, and gives its
    ''' configured values where the members below throw NotSupportedException; this stub does not.
    ''' </summary>
    Public Overrides Property ApplicationName As String
        Get
            Throw New NotSupportedException()
        End Get
        Set(value As String)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Overrides ReadOnly Property EnablePasswordReset As Boolean
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property EnablePasswordRetrieval As Boolean
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property MaxInvalidPasswordAttempts As Integer
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property MinRequiredNonAlphanumericCharacters As Integer
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    ' SqlMembershipProvider's default.
    Public Overrides ReadOnly Property MinRequiredPasswordLength As Integer
        Get
            Return 7
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordAttemptWindow As Integer
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordFormat As MembershipPasswordFormat
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property PasswordStrengthRegularExpression As String
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresQuestionAndAnswer As Boolean
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides ReadOnly Property RequiresUniqueEmail As Boolean
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Overrides Function CreateUser(username As String, password As String, email As String, passwordQuestion As String, passwordAnswer As String, isApproved As Boolean, providerUserKey As Object, ByRef status As MembershipCreateStatus) As MembershipUser
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteUser(username As String, deleteAllRelatedData As Boolean) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindUsersByEmail(emailToMatch As String, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindUsersByName(usernameToMatch As String, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllUsers(pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As MembershipUserCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetNumberOfUsersOnline() As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetPassword(username As String, answer As String) As String
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetUser(providerUserKey As Object, userIsOnline As Boolean) As MembershipUser
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetUserNameByEmail(email As String) As String
        Throw New NotSupportedException()
    End Function

    Public Overrides Function ResetPassword(username As String, answer As String) As String
        Throw New NotSupportedException()
    End Function

    Public Overrides Function UnlockUser(userName As String) As Boolean
        Throw New NotSupportedException()
    End Function

    Public Overrides Sub UpdateUser(user As MembershipUser)
        Throw New NotSupportedException()
    End Sub
End Class

' Stand-in for SqlProfileProvider: each profile property is the UserStore column of that name.
Public Class FileProfileProvider
    Inherits ProfileProvider

    Public Overrides Function GetPropertyValues(context As SettingsContext, collection As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim values As New SettingsPropertyValueCollection()
        For Each setting As SettingsProperty In collection
            Dim value As New SettingsPropertyValue(setting)
            ' A setting whose name is not in Columns, or a user not in Users, throws here, whereas
            ' SqlProfileProvider gives the property's default value.
            value.PropertyValue = Users(context("UserName"))(Array.IndexOf(Columns, setting.Name))
            values.Add(value)
        Next
        Return values
    End Function

    Public Overrides Sub SetPropertyValues(context As SettingsContext, collection As SettingsPropertyValueCollection)
        Throw New NotSupportedException()
    End Sub

    Public Overrides Property ApplicationName As String
        Get
            Throw New NotSupportedException()
        End Get
        Set(value As String)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Overrides Function DeleteProfiles(profiles As ProfileInfoCollection) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteProfiles(usernames As String()) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function DeleteInactiveProfiles(authenticationOption As ProfileAuthenticationOption, userInactiveSinceDate As Date) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetNumberOfInactiveProfiles(authenticationOption As ProfileAuthenticationOption, userInactiveSinceDate As Date) As Integer
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllProfiles(authenticationOption As ProfileAuthenticationOption, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function GetAllInactiveProfiles(authenticationOption As ProfileAuthenticationOption, userInactiveSinceDate As Date, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindProfilesByUserName(authenticationOption As ProfileAuthenticationOption, usernameToMatch As String, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function

    Public Overrides Function FindInactiveProfilesByUserName(authenticationOption As ProfileAuthenticationOption, usernameToMatch As String, userInactiveSinceDate As Date, pageIndex As Integer, pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
        Throw New NotSupportedException()
    End Function
End Class
