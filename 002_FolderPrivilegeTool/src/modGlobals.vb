Imports System.IO
Module modGlobals
    ''' <summary>
    ''' Entry point. STAThread is required for the Windows Forms dialogs. When the first argument
    ''' names an existing folder, the program runs without its form, grants access and speaks up
    ''' only on failure. Otherwise it shows frmMain modally and disposes it after it closes. Any
    ''' exception is swallowed, so the program then ends quietly.
    ''' </summary>
    <STAThread()> _
    Public Sub Main(ByVal args() As String)

        Try
            If PathExists(args) Then
                If Not SetFolderPermissions(args(0)) Then
                    MessageBox.Show("Unable to grant permissions for ALL users on the eBooks folders." & vbCrLf & _
                        "Other users may experience errors like ""Access to the path ... is denied."" when trying to run the eBook Reader.", "Attention.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Dim form As New frmMain
                form.ShowDialog()
                form.Dispose()
            End If
        Catch ex As Exception
            ' Ignore the error
        End Try

    End Sub
    ''' <summary>
    ''' Checks for missing arguments and for an empty first argument before a DirectoryInfo is
    ''' built. Either case leaves the result False and sends Main to the form.
    ''' </summary>
    Private Function PathExists(ByVal args() As String) As Boolean
        PathExists = False
        If args.Length > 0 Then
            If args(0).Length > 0 Then
                Return PathExists(args(0))
            End If
        End If
    End Function

    ''' <summary>
    ''' Reports only whether a directory exists at the path, so a file with that name gives False.
    ''' </summary>
    Public Function PathExists(ByVal strPath As String) As Boolean
        Dim ds As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(strPath)      'Create a folder object
        Return ds.Exists
    End Function

    ''' <summary>
    ''' Grants full control on strFolder, its subfolders and its files to each of the current user's
    ''' groups whose SID matches one of the two fixed strings. It uses the same two-rule pattern as
    ''' frmMain.SetFolderPermissions, but passes the SID itself rather than an account name.
    ''' </summary>
    Public Function SetFolderPermissions(ByVal strFolder As String) As Boolean
        Dim ds As New System.IO.DirectoryInfo(strFolder)
        Dim dsSecurity As System.Security.AccessControl.DirectorySecurity
        Dim MyIdentity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim MyGroups As System.Security.Principal.IdentityReferenceCollection
        Dim MyCounter As Integer
        Dim glId As System.Security.Principal.IdentityReference

        MyCounter = 1
        SetFolderPermissions = False
        Try
            dsSecurity = ds.GetAccessControl()
            MyGroups = MyIdentity.Groups
            For Each glId In MyGroups
                Try
                    ' A group that cannot be translated throws here, so it is skipped before its
                    ' SID is compared.
                    Dim NTAccount As System.Security.Principal.IdentityReference = glId.Translate(GetType(System.Security.Principal.NTAccount))
                    Dim strUserNameToAdd As String = NTAccount.ToString()

                    If glId.ToString() = "S-1-1-0" Or glId.ToString() = "S-1-5-32-545" Then
                        Try
                            dsSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(glId, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ContainerInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
                            dsSecurity.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(glId, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.InheritOnly, System.Security.AccessControl.AccessControlType.Allow))
                            ' The accumulated ACL is written after each matching group. The result
                            ' becomes True once any write succeeds, and a later failure does not
                            ' reset it. It stays False if the user is in neither group or if
                            ' reading the ACL fails.
                            ds.SetAccessControl(dsSecurity)
                            SetFolderPermissions = True
                        Catch ex As Exception
                            'Ignore the error
                        End Try
                    End If
                Catch ex As Exception
                    'Ignore the error
                End Try
                MyCounter += 1
            Next
        Catch ex As Exception
            'Ignore the error
        End Try
    End Function
End Module
