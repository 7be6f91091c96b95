Imports System.IO

Public Class AttachmentTests
    Implements IDisposable

    Private ReadOnly _Folder As String = NewFolder()
    Private ReadOnly _Target As String = NewFolder()

    ''' <summary>
    ''' Files sort by name, so rows come in a fixed order: 0.eml is a report and adds no rows, then
    ''' 1.eml gives report.txt and figures.csv, and 2.eml gives logo.png. _Target starts empty.
    ''' </summary>
    Public Sub New()
        WriteReport(_Folder, "0")
        WriteMessage(_Folder, "1", "anna@example.com", "Report", Now, "report.txt", "figures.csv")
        WriteMessage(_Folder, "2", "boris@example.com", "Logo", Now, "logo.png")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing and disposing every open form keeps one test's explorer and windows from
        ' lingering into the next.
        CloseAll()
    End Sub

    Private Shared Sub AssertFile(ByVal path As String, ByVal attachment As String)
        ' Each attachment's bytes are its own name, so this also proves which attachment was
        ' written.
        Assert.Equal(attachment, File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub OpensTheSelectedAttachmentFromATemporaryFileDeletedWithTheWindow()
        Dim window As frmAttachments = OpenAttachments(_Folder)
        ' Opened copies are temp files named tmp* with the attachment's name as suffix. Diffing
        ' against the set taken before ignores copies left by earlier runs.
        Dim written = Function() Directory.GetFiles(Path.GetTempPath, "tmp*").Where(Function(f) f.EndsWith(".report.txt") OrElse f.EndsWith(".logo.png")).ToList
        Dim before As List(Of String) = written()

        ' OnDoubleClick is protected, so it is invoked by reflection to raise DoubleClick on the
        ' list as a user's double-click would, acting on the selected row.
        Dim doubleClick = Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window.ListView1, {EventArgs.Empty})

        Using answerer As New DialogAnswerer
            window.ListView1.Items(0).Selected = True
            window.ToolStripButton2.PerformClick()
            window.ListView1.Items(2).Selected = True
            doubleClick()
            ' Its message was moved away after the list was loaded: nothing opens.
            File.Move(Path.Combine(_Folder, "2.eml"), Path.Combine(_Target, "2.eml"))
            doubleClick()

            ' Two messages, one for each file written. The double-click after the move adds
            ' neither a message nor a file.
            Assert.Equal(2, answerer.Shown.Count)
            Assert.All(answerer.Shown, Sub(shown) Assert.EndsWith(": File format not supported", shown))
        End Using
        ' Ordering by the ".logo.png" test puts False first, so report.txt's copy becomes
        ' opened(0).
        Dim opened As List(Of String) = written().Except(before).OrderBy(Function(f) f.EndsWith(".logo.png")).ToList
        Assert.Equal(2, opened.Count)
        AssertFile(opened(0), "report.txt")
        AssertFile(opened(1), "logo.png")

        window.Dispose()
        ' Disposing the window removes its temporary copies.
        Assert.False(opened.Any(AddressOf File.Exists))
    End Sub

    <Fact>
    Public Sub OpensTheMessageOfTheSelectedAttachment()
        Dim window As frmAttachments = OpenAttachments(_Folder)
        ' Counting forms first lets the message window be found at index count once it opens.
        Dim count As Integer = Application.OpenForms.Count

        ' With no row selected, nothing opens.
        window.ToolStripButton1.PerformClick()
        Assert.Equal(count, Application.OpenForms.Count)

        ' Row 1 is figures.csv, from the message with subject "Report", and the window that opens
        ' is titled by that subject.
        window.ListView1.Items(1).Selected = True
        window.ToolStripButton1.PerformClick()
        Assert.Equal("Report", Application.OpenForms(count).Text)
    End Sub

    <Fact>
    Public Sub SavesTheSelectedAttachmentUnlessCancelled()
        Dim window As frmAttachments = OpenAttachments(_Folder)
        window.ListView1.Items(1).Selected = True
        window.SaveFileDialog1.InitialDirectory = _Target

        ' accept:=False cancels the Save As dialog, so nothing may be written.
        Using answerer As New DialogAnswerer(accept:=False)
            window.ToolStripButton3.PerformClick()
            Assert.StartsWith("Save As: ", answerer.Shown.Single)
        End Using
        Assert.Empty(Directory.GetFiles(_Target))

        Using answerer As New DialogAnswerer
            window.ToolStripButton3.PerformClick()
            ' The accepted dialog keeps figures.csv as the name, in InitialDirectory, as the check
            ' below shows.
            Assert.EndsWith(": File saved", answerer.Shown.Last)
        End Using
        AssertFile(Path.Combine(_Target, "figures.csv"), "figures.csv")
        Assert.Equal("Ready", window.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub SavesAllAttachmentsIntoTheChosenFolder()
        ' A second logo.png, in 3.eml. The first one saved keeps its name, and the later one
        ' becomes "logo (2).png".
        WriteMessage(_Folder, "3", "boris@example.com", "Logo again", Now, "logo.png")
        Dim window As frmAttachments = OpenAttachments(_Folder)
        window.FolderBrowserDialog1.SelectedPath = _Target

        Using answerer As New DialogAnswerer
            window.ToolStripButton4.PerformClick()
            Assert.EndsWith(": All files saved", answerer.Shown.Last)
        End Using
        For Each attachment As String In {"report.txt", "figures.csv", "logo.png"}
            AssertFile(Path.Combine(_Target, attachment), attachment)
        Next
        AssertFile(Path.Combine(_Target, "logo (2).png"), "logo.png")
    End Sub
End Class
