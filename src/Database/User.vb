Imports System.Runtime.Serialization

Namespace Database
    <DataContract>
    Public Class User

        ''' <summary>Secret is the highest level, Official the lowest.</summary>
        Public Enum ViewLevelEnum
            ''' <summary>
            ''' A lower value means a higher level, and the checks compare with &lt;=. For example,
            ''' Internal (2) may see Internal, External (3) and Official (4), but not Confidential
            ''' (1).
            ''' </summary>
            Secret
            Confidential
            Internal
            External
            Official
        End Enum
        Public Enum AccessLevelEnum
            ''' <summary>
            ''' The order is the same as for view levels: 0 has the most rights, and a required
            ''' level is met by any value at or below it.
            ''' </summary>
            Administrator = 0
            Manager = 1
            Viewer = 2
        End Enum

        Private Const PasswordSalt As String = "Salt"
        ''' <summary>The logged-in user is kept by name, so a reloaded database keeps the login.</summary>
        Private Shared CurrentUserName As String = Nothing

        <DataMember> Public Property Name As String = ""
        <DataMember> Public Property ViewLevel As ViewLevelEnum = ViewLevelEnum.Official
        <DataMember> Public Property AccessLevel As AccessLevelEnum = AccessLevelEnum.Viewer
        ''' <summary>
        ''' Stored only in the form Crypt.EncryptString returns; GetPassword decrypts it on every
        ''' read.
        ''' </summary>
        <DataMember> Private Property Password As String = ""

        Public Shared Function GetAllUsers() As List(Of User)
            ' Collects the users from all User nodes in the tree, in pre-order.
            Return Node.GetAllNodes.FindAll(Function(x) x.GetNodeType = Node.NodeTypeEnum.User).Select(Function(x) x.User).ToList
        End Function
        Public Shared Function GetCurrentUser() As User
            If CurrentUserName Is Nothing Then Return Nothing
            ' The name match is exact and case-sensitive. If no user has the stored name any more,
            ' no one counts as logged in.
            Return GetAllUsers.Find(Function(x) x.Name = CurrentUserName)
        End Function
        Public Shared Sub SetCurrentUser(User As User)
            CurrentUserName = If(User Is Nothing, Nothing, User.Name)
        End Sub
        Public Function IsLoggedIn() As Boolean
            ' Compares by reference with the user found for the stored name.
            Return Me Is GetCurrentUser()
        End Function
        Public Function IsUserRootNode() As Boolean
            Return Node.GetUsersRootNode IsNot Nothing AndAlso Node.GetUsersRootNode.User Is Me
        End Function

        Public Shared Function HasCurrentUserPermissionToAccessLevel(Level As AccessLevelEnum) As Boolean
            Dim CurrentUser As User = GetCurrentUser()
            ' For example, a Manager (1) asking for Viewer (2) passes, but asking for
            ' Administrator (0) fails. With no one logged in every check fails.
            Return CurrentUser IsNot Nothing AndAlso CurrentUser.AccessLevel <= Level
        End Function
        Public Shared Function HasCurrentUserPermissionToViewLevel(Level As ViewLevelEnum) As Boolean
            Dim CurrentUser As User = GetCurrentUser()
            Return CurrentUser IsNot Nothing AndAlso CurrentUser.ViewLevel <= Level
        End Function
        Public Shared Function GetAccessLevelClearText(Level As AccessLevelEnum) As String
            ' The enum value is used as the array index, so the text order must follow the enum
            ' order.
            Return {"Administrator", "Verwalter", "Betrachter"}(Level)
        End Function
        Public Shared Function GetViewLevelClearText(Level As ViewLevelEnum) As String
            Return {"geheim", "vertrauenswürdig", "intern", "extern", "öffentlich"}(Level)
        End Function

#Region "Password"
        Public Shared Function GetAdminDefaultUserName() As String
            Return "Administrator"
        End Function
        Public Shared Function GetAdminDefaultPassword() As String
            Return "admin"
        End Function
        Public Shared Function IsDefaultAdminPasswordSet() As Boolean
            ' Decrypts the first administrator's stored password and compares it with the default.
            Return Node.GetUsersRootNode IsNot Nothing AndAlso Node.GetUsersRootNode.User.GetPassword = GetAdminDefaultPassword()
        End Function
        Public Function GetPassword() As String
            Return Crypt.DecryptString(Password, PasswordSalt)
        End Function
        ''' <summary>A password has at least four characters; a shorter one is refused.</summary>
        Public Function ChangePassword(NewPassword As String) As Boolean
            ' Nothing or fewer than four characters leaves the stored password as it was.
            If NewPassword Is Nothing OrElse NewPassword.Length < 4 Then Return False
            Password = Crypt.EncryptString(NewPassword, PasswordSalt)
            Return True
        End Function
#End Region

#Region "Changes"
        ''' <summary>Refused, with a message, for an empty name or one another user has.</summary>
        Public Function RenameUser(NewName As String) As Boolean
            ' An unchanged name succeeds without the uniqueness check.
            If NewName = Name Then Return True
            ' The comparison ignores case and skips this user, so only changing the case of one's
            ' own name is allowed.
            If NewName = "" OrElse GetAllUsers.Exists(Function(x) x IsNot Me AndAlso x.Name.ToLower = NewName.ToLower) Then
                MessageBox.Show("Der Benutzername " & Str.Quotes(NewName) & " ist leer oder bereits vergeben.", "Name nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
            ' GetCurrentUser finds users by name, so the stored login name must follow the rename
            ' or the user would be logged out.
            If IsLoggedIn() Then CurrentUserName = NewName
            Name = NewName
            Return True
        End Function
        Public Sub SetViewLevel(Level As ViewLevelEnum)
            ' Silently ignored for the first administrator and for a level above the current
            ' user's own.
            If Not IsUserRootNode() AndAlso HasCurrentUserPermissionToViewLevel(Level) Then ViewLevel = Level
        End Sub
        Public Sub SetAccessLevel(Level As AccessLevelEnum)
            If Not IsUserRootNode() AndAlso HasCurrentUserPermissionToAccessLevel(Level) Then AccessLevel = Level
        End Sub
        Private Function IsChangeable() As Boolean
            Return Not IsUserRootNode() AndAlso DatabaseInfo.IsDatabaseChangeable(AccessLevelEnum.Manager)
        End Function
        Public Function IsUserNameChangeable() As Boolean
            ' Unlike the level checks, this one does not exclude the first administrator, so that
            ' user can be renamed.
            Return DatabaseInfo.IsDatabaseChangeable(AccessLevelEnum.Manager)
        End Function
        Public Function IsViewLevelChangeable() As Boolean
            Return IsChangeable()
        End Function
        Public Function IsAccessLevelChangeable() As Boolean
            Return IsChangeable()
        End Function
        ''' <summary>Never above the current user's own level, never for the first administrator.</summary>
        Public Function IsViewLevelChangeableTo(Level As ViewLevelEnum) As Boolean
            Return IsChangeable() AndAlso HasCurrentUserPermissionToViewLevel(Level)
        End Function
        Public Function IsAccessLevelChangeableTo(Level As AccessLevelEnum) As Boolean
            Return IsChangeable() AndAlso HasCurrentUserPermissionToAccessLevel(Level)
        End Function
#End Region

    End Class
End Namespace
