' Copies the contents of up to two source folders into one install folder as soon as the form is
' first shown, and reports progress on a progress bar and a status label. The Shown handler sizes
' the bar with GetNumberOfFiles, then calls the recursive CopyDirectory once per source folder
' that exists. CopyDirectory shares m_iLevel with its own recursion so that only work at the top
' level of a source folder moves the bar. On success a one-second timer closes the form a few
' seconds later; on failure the log can be opened in frmErrorMessage.
Option Strict On
Option Explicit On

Imports System
Imports System.IO
Imports System.Drawing
Public Class frmMain

#Region " Create class variables  "

    Private m_bFirstTimeIn As Boolean = True
    Private m_StartTime As DateTime = Nothing
    Private m_iNumberOfFiles As Integer
    ''' <summary>
    ''' Raised on entry to CopyDirectory and lowered on each of its normal exits, so a value of 1
    ''' means the call currently running was made directly from the Shown handler.
    ''' </summary>
    Private m_iLevel As Integer = 0 ' keeps the current value for Recursive CopyDirectory (so I know when to inc the Progress Bar)

#End Region

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Timer1.Interval = 1000
        ' Ticks once a second; Timer1_Tick does nothing until m_StartTime is set after a
        ' successful copy.
        Timer1.Start()

    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Guards the copy so it runs at most once for this form instance.
            If m_bFirstTimeIn = True Then
                m_bFirstTimeIn = False
                btnOK.Enabled = False
                btnLog.Visible = False

                Dim DirA As DirectoryInfo = New DirectoryInfo(g_sSourceFolderA)
                Dim DirB As DirectoryInfo = New DirectoryInfo(g_sSourceFolderB)

                m_iNumberOfFiles = 0
                ' An empty folder setting is skipped before the existence check is relied on.
                If g_sSourceFolderA.Length > 0 AndAlso DirA.Exists = True Then
                    m_iNumberOfFiles = m_iNumberOfFiles + GetNumberOfFiles(g_sSourceFolderA)
                End If
                If g_sSourceFolderB.Length > 0 AndAlso DirB.Exists = True Then
                    m_iNumberOfFiles = m_iNumberOfFiles + GetNumberOfFiles(g_sSourceFolderB)
                End If

                pbCopy.Enabled = True
                ' The bar counts only the files and subdirectories directly inside each source
                ' root. For example, root A with 3 files and 2 subfolders plus root B with 5 files
                ' gives a maximum of 10. A zero total falls back to 10, so the Maximum set on the
                ' bar is never 0.
                If m_iNumberOfFiles = 0 Then
                    pbCopy.Maximum = 10
                Else
                    pbCopy.Maximum = m_iNumberOfFiles
                End If
                pbCopy.Value = 0

                If g_sSourceFolderA.Length > 0 AndAlso DirA.Exists = True Then
                    ' Reset before each root call so that root call sees level 1, even if an
                    ' earlier call left the counter raised.
                    m_iLevel = 0
                    CopyDirectory(g_sSourceFolderA, g_sInstallFolder)
                End If

                If g_sSourceFolderB.Length > 0 AndAlso DirB.Exists = True Then
                    m_iLevel = 0
                    CopyDirectory(g_sSourceFolderB, g_sInstallFolder)
                End If

                pbCopy.Enabled = False
                ' m_iReturn and the log routines are module-level state; a value of 1 is treated
                ' as a clean run.
                If m_iReturn = 1 Then
                    Me.Label4.Text = "Successful Copy of your eBooks from the old Seamanship Library."
                    ' Starts the auto-close countdown checked in Timer1_Tick.
                    m_StartTime = Now
                Else
                    CloseLog()
                    Me.Label4.ForeColor = Color.Red
                    Me.Label4.Text = "The copy has completed with errors. Press [Open Log File] for more details." & vbNewLine & _
                                     "If you need to contact us for tech help please include the log file in your email to techhelp@support.example."
                    btnLog.Visible = True
                End If

                btnOK.Enabled = True
            End If
        Catch ex As Exception
            ' Any exception that reaches here, such as one from setting a subdirectory's
            ' attributes, ends the copy early and shows the same error state as a failed run.
            LogError("Unknown Error", ex.Message)

            CloseLog()
            Me.Label4.ForeColor = Color.Red
            Me.Label4.Text = "The copy has completed with errors. Press [Open Log File] for more details." & vbNewLine & _
                             "If you need to contact us for tech help please include the log file in your email to techhelp@support.example."
            btnLog.Visible = True
            btnOK.Enabled = True
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Me.Close()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' m_StartTime begins as Nothing (DateTime.MinValue), so the form stays open until a
        ' successful copy sets it. After that, the first tick more than 2 seconds later closes the
        ' form.
        If m_StartTime <> Nothing Then
            Dim dtDiff As TimeSpan = Now.Subtract(m_StartTime)
            If dtDiff.TotalSeconds > 2 Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLog.Click
        Try
            Dim myForm As frmErrorMessage
            myForm = New frmErrorMessage(m_sLogFileName)

            ' Shown modally, then disposed because a form shown with ShowDialog is not disposed
            ' when it closes.
            myForm.ShowDialog()
            myForm.Dispose()
        Catch ex As Exception
            MessageBox.Show("The log file '" & m_sLogFileName & "' fail to open.", "ERROR", MessageBoxButtons.OK)
        End Try

    End Sub

#Region " Copy Directory subs and functions "

    Public Sub CopyDirectory(ByVal SourceDirectory As String, ByVal TargetDirectory As String)
        ' Set up variables for files frames and directories
        Dim FileLoop As Integer
        Dim DirectoryLoop As Integer
        Dim DirFiles As DirectoryInfo = New DirectoryInfo(SourceDirectory)
        Dim SubDirectories() As DirectoryInfo
        Dim FileList() As FileInfo
        Dim DirDirectories As DirectoryInfo = New DirectoryInfo(TargetDirectory)
        m_iLevel = m_iLevel + 1

        If DirFiles.Exists = False Then
            m_iLevel = m_iLevel - 1
            Exit Sub ' Stop routine if directory does not exist
        End If

        ' Create target directory if it does not yet exist
        If DirDirectories.Exists = False Then
            DirDirectories.Create()
        End If

        ' Get Lists of files and copy each to new directory
        FileList = DirFiles.GetFiles

        ' Each file is copied with overwrite on, and its attributes are then replaced by Archive
        ' alone. A failure on one file is logged with its source and target paths, and the loop
        ' moves on to the next file.
        For FileLoop = 0 To FileList.Length - 1
            Try
                Me.Label4.Text = DirDirectories.FullName & "\" & FileList(FileLoop).Name

                File.Copy(FileList(FileLoop).FullName, DirDirectories.FullName & "\" & FileList(FileLoop).Name, True)
                File.SetAttributes(DirDirectories.FullName & "\" & FileList(FileLoop).Name, FileAttributes.Archive)
                ' Only files in the source root advance the bar. If the value has reached Maximum,
                ' it wraps back to 0. DoEvents lets the bar and status label repaint during this
                ' synchronous copy.
                If m_iLevel = 1 Then
                    If pbCopy.Maximum > pbCopy.Value Then
                        pbCopy.Value += 1
                        pbCopy.Refresh()
                        System.Windows.Forms.Application.DoEvents()
                    Else
                        pbCopy.Value = 0
                    End If
                End If

            Catch ex As Exception
                LogError("Copy Directory", ex.Message & "  ->" & FileList(FileLoop).FullName & "  ->" & DirDirectories.FullName & "\" & FileList(FileLoop).Name)
            End Try
        Next

        ' Now find all the subdirectories under this directory.
        SubDirectories = DirFiles.GetDirectories()

        'For each subdirectory found, recursively call this routine
        For DirectoryLoop = 0 To SubDirectories.Length - 1
            ' Recursion raises m_iLevel, so nested files never touch the bar. The finished
            ' subfolder counts as one step here instead.
            CopyDirectory(SubDirectories(DirectoryLoop).FullName, DirDirectories.FullName & "\" & SubDirectories(DirectoryLoop).Name)
            ' Sits outside any Try, so a failure here propagates up to the Shown handler.
            File.SetAttributes(DirDirectories.FullName & "\" & SubDirectories(DirectoryLoop).Name, FileAttributes.Archive)
            If m_iLevel = 1 Then
                If pbCopy.Maximum > pbCopy.Value Then
                    pbCopy.Value += 1
                    pbCopy.Refresh()
                    System.Windows.Forms.Application.DoEvents()
                Else
                    pbCopy.Value = 0
                End If
            End If
        Next DirectoryLoop

        ' remove the objects from memory
        DirFiles = Nothing
        DirDirectories = Nothing

        ' Balances the increment on entry so the caller sees its own level again.
        m_iLevel = m_iLevel - 1

    End Sub

    ''' <summary>
    ''' Returns the number of files plus immediate subdirectories in one folder, without recursing.
    ''' This matches what CopyDirectory advances the bar for. A missing folder gives 0. Any
    ''' exception is swallowed and the partial count is returned, for example the file count alone
    ''' if listing subdirectories fails.
    ''' </summary>
    Public Function GetNumberOfFiles(ByVal SourceDirectory As String) As Integer
        Dim iCount As Integer = 0

        Try
            ' Set up variables for files frames and directories

            Dim DirFiles As DirectoryInfo = New DirectoryInfo(SourceDirectory)
            If DirFiles.Exists = False Then
                Return 0
            End If
            Dim SubDirectories() As DirectoryInfo
            Dim FileList() As FileInfo

            ' Get Lists of files
            FileList = DirFiles.GetFiles
            iCount += FileList.Length

            ' Now find all the subdirectories under this directory.
            SubDirectories = DirFiles.GetDirectories()
            iCount += SubDirectories.Length

        Catch ex As Exception
        End Try

        Return iCount

    End Function

#End Region

End Class
