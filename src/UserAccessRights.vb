' Works out which file-system rights the current Windows user holds on one file or directory, by
' matching its access rules against the user's own SID and each of the user's group SIDs. The
' constructor checks that the path exists, creates one AccessRight entry per FileSystemRights name
' in pRights, and calls InitializeRights, which uses Contains to set Allow or Deny flags from
' every matching rule. The Can properties read those flags, with Deny overriding Allow.
' GetAllowedRights and GetDeniedRights collect the property values by reflection into a text list.
' Setting Path clears the flags and reads the rules again, so all state lives in pRights and is
' rebuilt as a whole.
Imports System.IO
Imports System.Reflection
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Text

Public Class UserAccessRights
    ''' <summary>
    ''' Holds the checked path as a FileInfo even when the path is a directory; its FullName backs
    ''' the Path property and its access rules feed InitializeRights.
    ''' </summary>
    Private pFileInfo As FileInfo
    ''' <summary>
    ''' Keyed by FileSystemRights names, with one entry per name, including aliases that share a
    ''' value, such as ReadData and ListDirectory.
    ''' </summary>
    Private pRights As Dictionary(Of String, AccessRight)
    ''' <summary>
    ''' Captured once in the constructor; setting Path later re-reads rules for this same identity.
    ''' </summary>
    Private pUser As WindowsIdentity

    Public Sub New(ByVal path As String)
        ' The error type is chosen only from the text when nothing exists at the path. "C:\data"
        ' has no extension and raises DirectoryNotFoundException, while "C:\a.txt" raises
        ' FileNotFoundException.
        If Not File.Exists(path) AndAlso Not Directory.Exists(path) Then
            If String.IsNullOrEmpty(System.IO.Path.GetExtension(path)) Then
                Throw New DirectoryNotFoundException
            Else
                Throw New FileNotFoundException
            End If
        Else
            pFileInfo = New FileInfo(path)
            pUser = WindowsIdentity.GetCurrent
            pRights = New Dictionary(Of String, AccessRight)

            'initialize Dictionary with submitted rights
            For Each Name As String In System.Enum.GetNames(GetType(FileSystemRights))
                ' Every key must exist before InitializeRights and the properties call Item, which
                ' would throw on a missing key. Because ToString of an aliased value returns one
                ' of its names and all names are added here, whichever name it returns is present.
                pRights.Add(Name, New AccessRight)
            Next
            InitializeRights()
        End If
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Each Can property follows the same pattern: a Deny flag from any matching rule forces False,
    ''' otherwise the result is the Allow flag, which stays False when no rule granted the right.
    ''' </summary>
    Public ReadOnly Property CanAppendData() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.AppendData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.AppendData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanChangePermissions() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ChangePermissions.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ChangePermissions.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' AppendData and CreateDirectories share one enum value, so they map to the same flags; the
    ''' same holds for WriteData and CreateFiles, ReadData and ListDirectory, and ExecuteFile and
    ''' Traverse.
    ''' </summary>
    Public ReadOnly Property CanCreateDirectories() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.AppendData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.AppendData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanCreateFiles() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.WriteData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.WriteData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanDelete() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.Delete.ToString).Deny Then
                Return pRights.Item(FileSystemRights.Delete.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanDeleteSubdirectoriesAndFiles() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.DeleteSubdirectoriesAndFiles.ToString).Deny Then
                Return pRights.Item(FileSystemRights.DeleteSubdirectoriesAndFiles.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanExecuteFile() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ExecuteFile.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ExecuteFile.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' FullControl is allowed only by a single rule carrying all of its bits, yet a rule denying
    ''' any one bit, for example Delete, marks it denied and makes this False.
    ''' </summary>
    Public ReadOnly Property CanFullControl() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.FullControl.ToString).Deny Then
                Return pRights.Item(FileSystemRights.FullControl.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanListDirectory() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanModify() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.Modify.ToString).Deny Then
                Return pRights.Item(FileSystemRights.Modify.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanRead() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.Read.ToString).Deny Then
                Return pRights.Item(FileSystemRights.Read.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanReadAndExecute() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadAndExecute.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadAndExecute.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanReadAttributes() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadAttributes.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadAttributes.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanReadData() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanReadExtendedAttributes() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadExtendedAttributes.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadExtendedAttributes.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanReadPermissions() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ReadPermissions.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ReadPermissions.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanSynchronize() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.Synchronize.ToString).Deny Then
                Return pRights.Item(FileSystemRights.Synchronize.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanTakeOwnership() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.TakeOwnership.ToString).Deny Then
                Return pRights.Item(FileSystemRights.TakeOwnership.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanTraverse() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.ExecuteFile.ToString).Deny Then
                Return pRights.Item(FileSystemRights.ExecuteFile.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanWrite() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.Write.ToString).Deny Then
                Return pRights.Item(FileSystemRights.Write.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanWriteAttributes() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.WriteAttributes.ToString).Deny Then
                Return pRights.Item(FileSystemRights.WriteAttributes.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanWriteData() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.WriteData.ToString).Deny Then
                Return pRights.Item(FileSystemRights.WriteData.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property CanWriteExtendedAttributes() As Boolean
        Get
            If Not pRights.Item(FileSystemRights.WriteExtendedAttributes.ToString).Deny Then
                Return pRights.Item(FileSystemRights.WriteExtendedAttributes.ToString).Allow
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' The setter builds the new FileInfo without the existence check that the constructor makes.
    ''' </summary>
    Public Property Path() As String
        Get
            Return pFileInfo.FullName
        End Get
        Set(ByVal value As String)
            pFileInfo = New FileInfo(value)
            ResetRights()
            InitializeRights()
        End Set
    End Property
#End Region

    Private Function Contains(ByVal right As String, ByVal rule As FileSystemAccessRule) As Boolean
        ' Composite rights such as Read or Modify are allowed only when the rule holds every one of
        ' their bits, and denied when it holds any of them. For example, a rule granting
        ' FullControl contains Read, while a rule granting only ReadData does not; a rule denying
        ' WriteData denies Write. A rule meant only for child objects holds nothing for this path.
        Dim ruleRight As FileSystemRights = CType([Enum].Parse(GetType(FileSystemRights), right), FileSystemRights)
        ' A rule flagged InheritOnly applies only to children, so it is skipped for this object
        ' even when its identity matches.
        If (rule.PropagationFlags And PropagationFlags.InheritOnly) = PropagationFlags.InheritOnly Then Return False
        ' The right names come from GetNames on the same enum, so Parse above always finds them.
        If AccessControlType.Deny = rule.AccessControlType Then Return (ruleRight And rule.FileSystemRights) <> 0
        Return ruleRight = (ruleRight And rule.FileSystemRights)
    End Function

    Public Function GetAllowedRights() As String
        Return GetRights(True)
    End Function

    ''' <summary>
    ''' This lists every Can property that returns False, so rights that were never granted appear
    ''' alongside explicitly denied ones.
    ''' </summary>
    Public Function GetDeniedRights() As String
        Return GetRights(False)
    End Function

    ''' <summary>
    ''' The result is the property names without "Can", joined by "; ". If only CanRead and CanWrite
    ''' match, the result is "Read; Write"; if nothing matches, it is an empty string. The order
    ''' follows what GetProperties returns.
    ''' </summary>
    Private Function GetRights(ByVal rightState As Boolean) As String
        Dim rights As New StringBuilder
        Dim myProperties As PropertyInfo() = Me.GetType.GetProperties
        Dim checkValue As Boolean
        For Each myProperty As PropertyInfo In myProperties
            ' Path is also a readable property, but the "Can" prefix keeps it out. The value is
            ' round-tripped through its string so that only Boolean properties pass TryParse.
            If myProperty.Name.StartsWith("Can") AndAlso
               myProperty.CanRead AndAlso
               Boolean.TryParse(myProperty.GetValue(Me, Nothing).ToString, checkValue) AndAlso
               checkValue = rightState Then
                rights.Append(String.Concat(myProperty.Name.Substring(3), "; "))
            End If
        Next
        If rights.Length > 2 Then
            ' This drops the separator after the last entry. Any entry is at least one letter plus
            ' "; ", so the length check holds whenever something was appended.
            rights.Remove(rights.Length - 2, 2)
        End If
        Return rights.ToString
    End Function

    ''' <summary>
    ''' Flags are only ever set to True here. ResetRights clears them, for an empty path here and
    ''' before a new Path is read. With no user SID every right stays False.
    ''' </summary>
    Private Sub InitializeRights()
        If pUser.User IsNot Nothing Then
            If String.IsNullOrEmpty(Path) Then ResetRights() : Exit Sub

            ' Both explicit and inherited rules are read, with identities as SecurityIdentifier,
            ' so they can be compared directly with the user and group SIDs below.
            Dim authorizationRuleCollection As AuthorizationRuleCollection = pFileInfo.GetAccessControl.GetAccessRules(True, True, GetType(SecurityIdentifier))
            Dim fileSystemAccessRule As FileSystemAccessRule

            'Check User
            For i As Integer = 0 To authorizationRuleCollection.Count - 1
                fileSystemAccessRule = CType(authorizationRuleCollection.Item(i), FileSystemAccessRule)
                ' Rules are applied in any order and only ever set flags to True, so a deny
                ' anywhere wins through the property check. For example, if a group allows Modify
                ' and the user is denied WriteData, Modify is marked denied because it includes
                ' WriteData, while Read stays allowed.
                If pUser.User.Equals(fileSystemAccessRule.IdentityReference) Then
                    For Each Name As String In System.Enum.GetNames(GetType(FileSystemRights))
                        If Contains(Name, fileSystemAccessRule) Then
                            If AccessControlType.Deny = fileSystemAccessRule.AccessControlType Then
                                pRights.Item(Name).Deny = True
                            Else
                                pRights.Item(Name).Allow = True
                            End If
                        End If
                    Next
                End If
            Next

            'Check Groups
            Dim identityReferenceCollection As IdentityReferenceCollection = pUser.Groups
            ' Group rules go through the same marking as user rules, so a right granted only
            ' through a group is still reported as allowed.
            For j As Integer = 0 To identityReferenceCollection.Count - 1
                For i As Integer = 0 To authorizationRuleCollection.Count - 1
                    fileSystemAccessRule = CType(authorizationRuleCollection.Item(i), FileSystemAccessRule)

                    If identityReferenceCollection(j).Equals(fileSystemAccessRule.IdentityReference) Then
                        For Each Name As String In System.Enum.GetNames(GetType(FileSystemRights))
                            If Contains(Name, fileSystemAccessRule) Then
                                If AccessControlType.Deny = fileSystemAccessRule.AccessControlType Then
                                    pRights.Item(Name).Deny = True
                                Else
                                    pRights.Item(Name).Allow = True
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' AccessRight is a class, so clearing through the loop variable changes the objects stored in
    ''' the dictionary. Keys stay in place, so the properties can still look them up afterwards.
    ''' </summary>
    Private Sub ResetRights()
        For Each right As AccessRight In pRights.Values
            With right
                .Allow = False
                .Deny = False
            End With
        Next
    End Sub

#Region "AccessRight"

    ''' <summary>
    ''' Holds two independent flags for one right. Both can be True at once when one rule allows it
    ''' and another denies it, and the Can properties then report it as not held.
    ''' </summary>
    Private Class AccessRight
#Region "Fields"

        Private pAllow As Boolean
        Private pDeny As Boolean

#End Region

#Region "Properties"

        Public Property Deny() As Boolean
            Get
                Return pDeny
            End Get
            Set(ByVal value As Boolean)
                pDeny = value
            End Set
        End Property

        Public Property Allow() As Boolean
            Get
                Return pAllow
            End Get
            Set(ByVal value As Boolean)
                pAllow = value
            End Set
        End Property

#End Region

    End Class

#End Region
End Class
