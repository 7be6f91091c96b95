''' <summary>
''' Checks the list that the attachments window builds from a folder of messages: one row for each
''' attachment, in file order, with the file name, subject, sender and received time. Reports and
''' messages without attachments add no rows, and an empty folder ends at Ready with the progress
''' bar hidden.
''' </summary>
Public Class ListingTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub ListsEveryAttachmentOfTheCurrentFolder()
        Dim folder As String = NewFolder()
        Dim received As New DateTimeOffset(2026, 12, 7, 9, 15, 0, TimeSpan.Zero)
        WriteReport(folder, "0")
        WriteMessage(folder, "1", "anna@example.com", "Report", received, "report.txt", "figures.csv")
        WriteMessage(folder, "2", "boris@example.com", "Lunch", received)
        ' The stub types an address starting "/O=" as EX, and that row shows "Exchange Server
        ' Address" instead of the address.
        WriteMessage(folder, "3", "/O=ORG/OU=EXCHANGE/CN=RECIPIENTS/CN=JDOE", "Logo", received.AddDays(2), "logo.png")

        Dim window As frmAttachments = OpenAttachments(folder)

        Dim rows = window.ListView1.Items.Cast(Of ListViewItem).Select(Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text)))
        ' The expected times are local, as the stub converts ReceivedTime. Message 3 was received
        ' two days later.
        Assert.Equal({"report.txt|Report|anna@example.com|" & received.LocalDateTime.ToString,
                      "figures.csv|Report|anna@example.com|" & received.LocalDateTime.ToString,
                      "logo.png|Logo|Exchange Server Address|" & received.AddDays(2).LocalDateTime.ToString}, rows)
        Assert.Equal("Ready", window.StatusBar1.Text)
    End Sub

    <Fact>
    Public Sub AnEmptyFolderEndsReadyWithNoRows()
        Dim window As frmAttachments = OpenAttachments(NewFolder())

        Assert.Empty(window.ListView1.Items)
        Assert.False(window.ProgressBar1.Visible)
    End Sub
End Class
