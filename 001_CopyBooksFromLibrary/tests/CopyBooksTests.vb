Option Strict On
Option Explicit On

''' <summary>
''' Runs each job through frmMain as the program does. The globals are shared module state, so
''' every test that sets them stays in this one class, whose tests xunit runs one at a time.
''' </summary>
Public Class CopyBooksTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh instance and so its own folder, named from a new GUID, so no test
    ''' sees another's files.
    ''' </summary>
    Private ReadOnly m_sRoot As String = Path.Combine(Path.GetTempPath(), "CopyBooksTests_" & Guid.NewGuid().ToString("N"))

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the whole tree, including the log that RunCopy points into it, after each test.
        If Directory.Exists(m_sRoot) Then Directory.Delete(m_sRoot, True)
    End Sub

    Private Function MakeFile(ByVal sFolder As String, ByVal sName As String) As String
        Directory.CreateDirectory(Path.Combine(m_sRoot, sFolder))
        Dim sFile As String = Path.Combine(m_sRoot, sFolder, sName)
        ' The file's text is its folder-relative path, so a copy shows which source it came from:
        ' MakeFile("B", "b1.epub") writes "B/b1.epub".
        File.WriteAllText(sFile, sFolder & "/" & sName)
        Return sFile
    End Function

    ' Sets the globals as the start does, shows the form, and pumps events until [Continue >>] is enabled.
    Private Function RunCopy() As frmMain
        ' The globals are shared module state, so each run sets all of them again rather than
        ' relying on what an earlier test left behind.
        g_sSourceFolderA = Path.Combine(m_sRoot, "A")
        g_sSourceFolderB = Path.Combine(m_sRoot, "B")
        g_sInstallFolder = Path.Combine(m_sRoot, "New")
        m_sLogFileName = Path.Combine(m_sRoot, "copy.log")
        ' Restores the success code, which LogError sets to 0.
        m_iReturn = 1
        Dim form As New frmMain()
        form.Show()
        ' A 30-second limit makes a stuck copy fail the assert below instead of hanging the test
        ' run.
        Dim dtEnd As DateTime = Now.AddSeconds(30)
        Do Until form.btnOK.Enabled OrElse Now > dtEnd
            Application.DoEvents()
        Loop
        Assert.True(form.btnOK.Enabled)
        Return form
    End Function

    <Fact>
    Public Sub CopiesBothOldFoldersIntoNewInstallFolder()
        MakeFile("A", "a1.epub")
        MakeFile(Path.Combine("A", "Sub"), "a2.epub")
        MakeFile("B", "b1.epub")
        Using form As frmMain = RunCopy()
            Assert.Equal("A/a1.epub", File.ReadAllText(Path.Combine(m_sRoot, "New", "a1.epub")))
            Assert.Equal(Path.Combine("A", "Sub") & "/a2.epub", File.ReadAllText(Path.Combine(m_sRoot, "New", "Sub", "a2.epub")))
            Assert.Equal("B/b1.epub", File.ReadAllText(Path.Combine(m_sRoot, "New", "b1.epub")))
            Assert.StartsWith("Successful Copy", form.Label4.Text)
            Assert.False(form.btnLog.Visible)
            ' Three files in all: a1 and Sub/a2 under A, and b1 under B.
            Assert.Equal(3, form.pbCopy.Maximum)
            Assert.Equal(3, form.pbCopy.Value)
        End Using
    End Sub

    <Fact>
    Public Sub MissingOldFolderIsSkipped()
        ' B is never created, so only A exists to be copied.
        MakeFile("A", "a1.epub")
        Using form As frmMain = RunCopy()
            Assert.True(File.Exists(Path.Combine(m_sRoot, "New", "a1.epub")))
            Assert.StartsWith("Successful Copy", form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FileThatCannotBeCopiedIsLoggedAndTheCopyGoesOn()
        MakeFile("A", "a1.epub")
        MakeFile("B", "b1.epub")
        ' A file already in the install folder, held below with FileShare.None, makes the copy of
        ' b1 onto it fail.
        Dim sLocked As String = MakeFile("New", "b1.epub")
        ' Older text in the log shows whether the first LogError of this run starts the file
        ' afresh.
        File.WriteAllText(Path.Combine(m_sRoot, "copy.log"), "an earlier run")
        Using lockedFile As New FileStream(sLocked, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            Using form As frmMain = RunCopy()
                Assert.StartsWith("The copy has completed with errors.", form.Label4.Text)
                Assert.True(form.btnLog.Visible)
            End Using
        End Using
        ' a1 still arrives, so one failure does not stop the rest of the copy.
        Assert.True(File.Exists(Path.Combine(m_sRoot, "New", "a1.epub")))
        Dim sLog As String = File.ReadAllText(Path.Combine(m_sRoot, "copy.log"))
        ' The failing source path is named in the log.
        Assert.Contains(Path.Combine(m_sRoot, "B", "b1.epub"), sLog)
        Assert.DoesNotContain("an earlier run", sLog)
    End Sub

    <Fact>
    Public Sub LogViewerShowsTheLog()
        Dim sLog As String = MakeFile("Logs", "copy.log")
        Using form As New frmErrorMessage(sLog)
            form.Show()
            Application.DoEvents()
            ' The viewer shows the file's text, which MakeFile set to its relative path.
            Assert.Equal("Logs/copy.log", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetNumberOfFilesCountsTopLevelFilesAndSubfolders()
        MakeFile("A", "a1.epub")
        MakeFile("A", "a2.epub")
        MakeFile(Path.Combine("A", "Sub1"), "a3.epub")
        MakeFile(Path.Combine("A", "Sub1"), "a4.epub")
        ' Sub2 is left empty, and the expected 4 for this tree pins down what the count includes.
        Directory.CreateDirectory(Path.Combine(m_sRoot, "A", "Sub2"))
        Using form As New frmMain()
            Assert.Equal(4, form.GetNumberOfFiles(Path.Combine(m_sRoot, "A")))
            ' A folder that does not exist gives 0 rather than an exception.
            Assert.Equal(0, form.GetNumberOfFiles(Path.Combine(m_sRoot, "Missing")))
        End Using
    End Sub

End Class
