''' <summary>
''' Lets the user choose a folder and a set of account names, then grants each chosen name full
''' control over that folder, its subfolders and its files. On load, the current Windows user's
''' group memberships are translated to account names and split into two lists, and names with
''' either of two fixed SIDs start in the selected list. The arrow buttons and double-clicks move
''' names between the lists. CheckEnable runs after every change so the arrow and Apply buttons only
''' work when there is a selection, a path and at least one selected name. Apply checks the path
''' with modGlobals.PathExists and then calls SetFolderPermissions once for each selected name.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Candidate start folders for the browse dialog, tried in this order. Each Packages subfolder
    ''' is listed before its parent, so the deeper folder wins when both exist.
    ''' </summary>
    Public gAvaliablePathList() As String = {"C:\Program Files\Seamanship E-book Reader\Packages", _
                                             "C:\Program Files\Seamanship E-book Reader", _
                                             "C:\Apps\Seamanship E-book Reader\Packages", _
                                             "C:\Apps\Seamanship E-book Reader"}

	Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

		Dim bHasError As Boolean = False
		Dim strUserName As String
		Try
			If lstSelected.Items.Count > 0 Then
				' The text may not name an existing folder, so it is checked before any name is
				' processed.
				If PathExists(txtPathName.Text) Then
					' A failure for one name is reported and the loop goes on, so the summary says
					' "finished with errors" if any name fails. An exception, such as one from
					' reading the folder's ACL, skips the rest of the loop and the summary and
					' shows only its message.
					For Each strUserName In lstSelected.Items
						If Not SetFolderPermissions(txtPathName.Text, strUserName) Then
							MessageBox.Show("The process failed for user " & strUserName, "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
							bHasError = True
						End If
					Next
					If bHasError Then
						MessageBox.Show("The process finished with errors.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Else
						MessageBox.Show("The process finished successfully.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
					End If
				Else
					MessageBox.Show("The selected path does not exist.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)      '	 write the error messge to the window 
		End Try

	End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim MyIdentity As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
        Dim MyGroups As System.Security.Principal.IdentityReferenceCollection = MyIdentity.Groups
        Dim MyCounter As Integer
        Dim glId As System.Security.Principal.IdentityReference
        Dim strUserNameToAdd As String

        lstAvaliable.Items.Clear()
        MyCounter = 1
        For Each glId In MyGroups
            Try
                ' Translate throws for a group SID that has no account name. The empty Catch skips
                ' such groups, so they appear in neither list.
                Dim NTAccount As System.Security.Principal.IdentityReference = glId.Translate(GetType(System.Security.Principal.NTAccount))
                strUserNameToAdd = NTAccount.ToString()

                ' Names whose SID matches one of the two fixed strings start out selected, and
                ' every other group starts as available.
                If glId.ToString() = "S-1-1-0" Or glId.ToString() = "S-1-5-32-545" Then
                    lstSelected.Items.Add(strUserNameToAdd)
                Else
                    lstAvaliable.Items.Add(strUserNameToAdd)
                End If
            Catch ex As Exception
                'ignore the error
            End Try
            MyCounter += 1
        Next
        ' Sets the button states from the lists just filled.
        CheckEnable()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New FolderBrowserDialog
        Dim result As DialogResult
        dlg.Description = "Select the directory that you want to change the privileges."
        ' Opens at the first candidate folder that exists, or with an empty path when none does.
        dlg.SelectedPath = GetDefaultOpenFolder()
        dlg.ShowNewFolderButton = False
        result = dlg.ShowDialog()
        If (result = DialogResult.OK) Then
            txtPathName.Text = dlg.SelectedPath
            CheckEnable()
        End If
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        If lstAvaliable.SelectedIndex >= 0 Then
            ' SelectedItem is read again by the Remove call, so the item is added to the other
            ' list first, while it is still selected.
            lstSelected.Items.Add(lstAvaliable.SelectedItem)
            lstAvaliable.Items.Remove(lstAvaliable.SelectedItem)
            CheckEnable()
        End If
    End Sub

    Private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        If lstSelected.SelectedIndex >= 0 Then
            lstAvaliable.Items.Add(lstSelected.SelectedItem)
            lstSelected.Items.Remove(lstSelected.SelectedItem)
            CheckEnable()
        End If
    End Sub

    Private Sub lstAvaliable_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAvaliable.DoubleClick
        ' Reuses the button handler, which does nothing when no item is selected, so CheckEnable
        ' is rerun here as well.
        Call btnRight_Click(Me, Nothing)
        CheckEnable()
    End Sub

    Private Sub lstSelected_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelected.DoubleClick
        Call btnLeft_Click(Me, Nothing)
        CheckEnable()
    End Sub

    ''' <summary>
    ''' One handler serves selection changes in both lists and edits to the path text, which keeps
    ''' the button states current.
    ''' </summary>
    Private Sub lstAvaliable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAvaliable.SelectedIndexChanged, lstSelected.SelectedIndexChanged, txtPathName.TextChanged
        CheckEnable()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    Private Function GetDefaultOpenFolder() As String
        Dim strPath As String

        For Each strPath In gAvaliablePathList
            If PathExists(strPath) Then
                Return strPath
            End If
        Next
        ' An empty string tells the caller that no candidate exists.
        Return ""
    End Function

    Private Sub CheckEnable()
        btnRight.Enabled = (lstAvaliable.SelectedIndex >= 0)
        btnLeft.Enabled = (lstSelected.SelectedIndex >= 0)
        ' Apply needs a selected name and non-empty path text. Whether the folder exists is
        ' checked only when Apply runs.
        btnApply.Enabled = ((lstSelected.Items.Count > 0) AndAlso (txtPathName.Text.Length > 0))
    End Sub

    ''' <summary>
    ''' Adds two allow rules for the named account. The first, ContainerInherit with no propagation
    ''' flags, covers the folder and its subfolders. The second, ObjectInherit with InheritOnly,
    ''' covers files beneath the folder without applying to the folder itself. FileSystemAccessRule
    ''' resolves the name, so an unknown name fails inside the Try and yields False.
    ''' </summary>
    Public Function SetFolderPermissions(ByVal strFolder As String, ByVal strUserName As String) As Boolean
        Dim ds As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(strFolder)
        ' Reading the ACL is outside the Try, so a failure here goes to btnApply_Click's Catch
        ' instead of returning False.
        Dim accessControl As System.Security.AccessControl.DirectorySecurity = ds.GetAccessControl()

        SetFolderPermissions = False
        Try
            accessControl.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(strUserName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ContainerInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow))
            accessControl.AddAccessRule(New System.Security.AccessControl.FileSystemAccessRule(strUserName, System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.InheritOnly, System.Security.AccessControl.AccessControlType.Allow))
            ' Nothing changes on disk until this call writes the edited ACL back.
            ds.SetAccessControl(accessControl)
            SetFolderPermissions = True
        Catch ex As Exception
            'Ignore the error
        End Try
    End Function
End Class
