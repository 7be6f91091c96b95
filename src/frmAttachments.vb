Option Explicit On
Imports Microsoft.Office.Interop
Imports DaltaDex.IconHandler
''' <summary>
''' Lists every attachment of every mail item in the Outlook folder that is current when the form
''' first activates, one row per attachment. From the selected row the user can open the parent
''' message, open the attachment from a temporary copy, save it, or save all listed attachments to
''' one folder. Each action finds the message again by its EntryID in the folder current at the time
''' of the click.
''' </summary>
Public Class frmAttachments
    ''' <summary>
    ''' Caption for every message box the form shows.
    ''' </summary>
    Private Const APP_TITLE As String = "SeltaZo Add-ins"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Paths of the temporary files made when attachments are opened. Each open adds two paths, and
    ''' frmAttachments_Disposed deletes them all.
    ''' </summary>
    Private FilesList As New ArrayList
    ''' <summary>
    ''' Makes the Activated handler load attachments only once, although Activated fires every time
    ''' the form regains focus.
    ''' </summary>
    Private bLoaded As Boolean = False
    ''' <summary>
    ''' Must be set before the form is first activated. Every handler reads
    ''' ActiveExplorer.CurrentFolder from it afresh, so lookups search whichever folder is current
    ''' at that moment.
    ''' </summary>
    Public applicationObject As Outlook.Application

    ''' <summary>
    ''' Rebuilds the list by walking the folder's items with Outlook's 1-based indexes. The status
    ''' text and the progress bar track the item count, so ProgressBar1.Value runs from 1 up to
    ''' Maximum.
    ''' </summary>
    Private Sub LoadAttachments()
        Dim myFolderItems As Outlook.Items
        Dim myMessageItem As Outlook.MailItem
        Dim myAttachments As Outlook.Attachments
        Dim lstItem As System.Windows.Forms.ListViewItem
        Dim iLoop As Integer
        Dim iLoop2 As Integer
        Dim Item As TagItems2 = Nothing
        Dim strExtension As String
        Dim iconThumbnail As Icon
        Dim iconLarge As Icon

        Dim lCountFile As Integer = 0

        FilesList.Clear()

        Try
            Me.ListView1.Items.Clear()
            myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
            StatusBar1.Text = LanguageConfig.Attachments.MessageReadAttachments
            StatusBar1.Refresh()
            ProgressBar1.Visible = True

            ProgressBar1.Maximum = myFolderItems.Count

            For iLoop = 1 To myFolderItems.Count

                StatusBar1.Text = LanguageConfig.Attachments.MessageReadAttachments & _
                                  iLoop.ToString & " / " & _
                                  myFolderItems.Count.ToString

                StatusBar1.Refresh()
                ProgressBar1.Value = iLoop

                ' Items that are not a MailItem become Nothing and are skipped, so they add no
                ' rows.
                myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                If myMessageItem Is Nothing Then Continue For
                myAttachments = myMessageItem.Attachments

                If Not myAttachments Is Nothing Then
                    For iLoop2 = 1 To myAttachments.Count
                        lstItem = New System.Windows.Forms.ListViewItem
                        lstItem.Text = myAttachments.Item(iLoop2).FileName
                        strExtension = IO.Path.GetExtension(lstItem.Text)
                        Item = New TagItems2
                        Item.EntryID = myMessageItem.EntryID
                        ' AttachmentID is the 1-based position in Attachments. The other handlers
                        ' pass it straight back to the collection indexer, so the tag stays valid
                        ' only while the message's attachments are unchanged.
                        Item.AttachmentID = iLoop2
                        lstItem.Tag = Item

                        'Small icon
                        lstItem.ImageIndex = 0
                        ' ilsFiles (small) and ilsFilesLarge (large) must stay the same length, so
                        ' one ImageIndex points to the matching icon in both lists. Image 0 in
                        ' each list is the fallback, and a row whose extension yields no icon
                        ' keeps index 0.
                        iconThumbnail = IconHandler.IconFromExtension(strExtension, _
                                          IconSize.Small)
                        If Not IsNothing(iconThumbnail) Then
                            ilsFiles.Images.Add(iconThumbnail)
                            lstItem.ImageIndex = ilsFiles.Images.Count - 1
                        End If
                        'Large icon
                        iconLarge = IconHandler.IconFromExtension(strExtension, _
                                        IconSize.Large)
                        If Not IsNothing(iconLarge) Then
                            ' If only the large icon was found, the small list is padded with a
                            ' copy of image 0. For example, with 5 images in each list, the large
                            ' icon goes to index 5 and the copy fills small index 5. The index
                            ' read from the large list on the next line is therefore also right
                            ' for the small list.
                            If IsNothing(iconThumbnail) Then ilsFiles.Images.Add(ilsFiles.Images(0))
                            ilsFilesLarge.Images.Add(iconLarge)
                            lstItem.ImageIndex = ilsFilesLarge.Images.Count - 1
                        ElseIf Not IsNothing(iconThumbnail) Then
                            ' If only the small icon was found, the large list is padded the same
                            ' way. The index set above from the small list then also fits the
                            ' large list. If neither icon is found, neither list grows.
                            ilsFilesLarge.Images.Add(ilsFilesLarge.Images(0))
                        End If
                        ' Sub-items are added in column order: subject, sender and received time.
                        ' These fill the columns 1 to 3 that frmAttachments_Load captions.
                        lstItem.SubItems.Add(myMessageItem.Subject)
                        ' For an "EX" sender, SenderEmailAddress holds an Exchange-format address
                        ' rather than an SMTP one, so a fixed label is shown instead.
                        If myMessageItem.SenderEmailType = "EX" Then
                            lstItem.SubItems.Add("Exchange Server Address")
                        Else
                            lstItem.SubItems.Add(myMessageItem.SenderEmailAddress)
                        End If
                        lstItem.SubItems.Add(myMessageItem.ReceivedTime.ToString)

                        Me.ListView1.Items.Add(lstItem)
                    Next
                End If
            Next
            StatusBar1.Text = LanguageConfig.Attachments.MessageReady

        Catch ex As Exception
            ' Any failure stops the whole scan. Rows added before the failure stay in the list,
            ' and the status text is not reset to ready.
            MessageBox.Show(ex.Message & vbCrLf & vbCrLf & ex.StackTrace, _
                APP_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on success and on failure, so the progress bar never stays visible.
            ProgressBar1.Visible = False
        End Try
        myMessageItem = Nothing
        myAttachments = Nothing
        myFolderItems = Nothing
    End Sub

    ''' <summary>
    ''' Localizes the captions. The column indexes 0 to 3 must match the order in which
    ''' LoadAttachments adds the row text and sub-items.
    ''' </summary>
    Private Sub frmAttachments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LanguageConfig.Attachments.Title

        ToolStripButton1.ToolTipText = LanguageConfig.Attachments.ButtonMessage.TooltipText
        ToolStripButton2.ToolTipText = LanguageConfig.Attachments.ButtonAttachment.TooltipText
        ToolStripButton3.ToolTipText = LanguageConfig.Attachments.ButtonSave.TooltipText
        ToolStripButton4.ToolTipText = LanguageConfig.Attachments.ButtonSaveAll.TooltipText
        ToolStripButton5.ToolTipText = LanguageConfig.Attachments.ButtonDetails.TooltipText
        ToolStripButton6.ToolTipText = LanguageConfig.Attachments.ButtonList.TooltipText
        ToolStripButton7.ToolTipText = LanguageConfig.Attachments.ButtonLargeIcon.TooltipText
        ToolStripButton8.ToolTipText = LanguageConfig.Attachments.ButtonSmallIcon.TooltipText
        ToolStripButton9.ToolTipText = LanguageConfig.Attachments.ButtonAbout.TooltipText

        Me.ListView1.Columns(0).Text = LanguageConfig.Attachments.ColumnFileName
        Me.ListView1.Columns(1).Text = LanguageConfig.Attachments.ColumnSubject
        Me.ListView1.Columns(2).Text = LanguageConfig.Attachments.ColumnEmail
        Me.ListView1.Columns(3).Text = LanguageConfig.Attachments.ColumnDate
    End Sub

    ''' <summary>
    ''' Opens the selected attachment by saving a temporary copy and handing it to the shell.
    ''' ToolStripButton2_Click does the same thing.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim myFolderItems As Outlook.Items
            Dim myMessageItem As Outlook.MailItem
            Dim myAttachments As Outlook.Attachments
            Dim myAttachment As Outlook.Attachment
            Dim Item As New TagItems2
            ' The Tag holds a boxed TagItems2, so this assignment works on a copy. The New on the
            ' line above is replaced at once.
            Item = Me.ListView1.SelectedItems(0).Tag
            Dim iLoop As Integer
            myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
            Dim strFileName As String
            For iLoop = 1 To myFolderItems.Count
                myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                ' Linear search by EntryID. A message moved out of the current folder, or a change
                ' of folder, means no match is found.
                If Not myMessageItem Is Nothing AndAlso myMessageItem.EntryID = Item.EntryID Then
                    myAttachments = myMessageItem.Attachments
                    myAttachment = myAttachments(Item.AttachmentID)
                    Exit For
                End If
            Next
            ' No match leaves myAttachment as Nothing, and the click does nothing.
            If myAttachment Is Nothing Then Exit Sub
            ' GetTempFileName creates an empty file on disk, so that path is recorded for deletion
            ' as well as the real copy.
            strFileName = IO.Path.GetTempFileName
            FilesList.Add(strFileName)
            ' The attachment's name is appended after the temp name so that its extension comes
            ' last and the shell picks the right program. For example, "tmp1A.tmp" becomes
            ' "tmp1A.tmp.report.pdf". GetFileName drops any folder part of the attachment name.
            strFileName = strFileName & "." & IO.Path.GetFileName(myAttachment.FileName)
            FilesList.Add(strFileName)
            myAttachment.SaveAsFile(strFileName)
            Try
                ' Opens the file with the program associated with its extension. If that fails,
                ' the user sees the file-format message instead of an error.
                Process.Start(strFileName)
            Catch
                MsgBox(LanguageConfig.Attachments.MessageFileFormat, MsgBoxStyle.Information, APP_TITLE)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes each recorded temporary file. A file that can't be deleted, such as one still
    ''' locked, is silently left on disk.
    ''' </summary>
    Private Sub frmAttachments_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If FilesList.Count > 0 Then
            For iLoop As Integer = 0 To FilesList.Count - 1
                Try
                    IO.File.Delete(FilesList.Item(iLoop))
                Catch

                End Try
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refresh paints the form before the scan, which runs on the UI thread and blocks the form
    ''' until it finishes.
    ''' </summary>
    Private Sub frmAttachments_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bLoaded = False Then
            Me.Refresh()
            LoadAttachments()

        End If
        ' The flag is set even when LoadAttachments failed, so a later activation does not try
        ' again.
        If bLoaded = False Then bLoaded = True
    End Sub

#Region " ToolStrip Events "

    ''' <summary>
    ''' Opens the message that holds the selected attachment.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim myFolderItems As Outlook.Items
            Dim myMessageItem As Outlook.MailItem
            Dim Item As New TagItems2
            Item = Me.ListView1.SelectedItems(0).Tag
            Dim iLoop As Integer
            myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
            For iLoop = 1 To myFolderItems.Count
                myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                If Not myMessageItem Is Nothing AndAlso myMessageItem.EntryID = Item.EntryID Then
                    Exit For
                End If
            Next
            ' If the loop finishes without Exit For, iLoop ends at Count + 1. With 10 items and no
            ' match, iLoop is 11, so the message is shown only when a match broke the loop early.
            If iLoop <= myFolderItems.Count Then myMessageItem.Display()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as ListView1_DoubleClick: find the attachment, save a temporary copy, and open
    ''' it.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim myFolderItems As Outlook.Items
            Dim myMessageItem As Outlook.MailItem
            Dim myAttachments As Outlook.Attachments
            Dim myAttachment As Outlook.Attachment
            Dim Item As New TagItems2
            Item = Me.ListView1.SelectedItems(0).Tag
            Dim iLoop As Integer
            myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
            Dim strFileName As String
            For iLoop = 1 To myFolderItems.Count
                myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                If Not myMessageItem Is Nothing AndAlso myMessageItem.EntryID = Item.EntryID Then
                    myAttachments = myMessageItem.Attachments
                    myAttachment = myAttachments(Item.AttachmentID)
                    Exit For
                End If
            Next
            If myAttachment Is Nothing Then Exit Sub
            strFileName = IO.Path.GetTempFileName
            FilesList.Add(strFileName)
            strFileName = strFileName & "." & IO.Path.GetFileName(myAttachment.FileName)
            FilesList.Add(strFileName)
            myAttachment.SaveAsFile(strFileName)
            Try
                Process.Start(strFileName)
            Catch
                MsgBox(LanguageConfig.Attachments.MessageFileFormat, MsgBoxStyle.Information, APP_TITLE)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected attachment to a path the user picks. The dialog is pre-filled with the
    ''' attachment's own name.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Me.ListView1.SelectedItems.Count > 0 Then
            Dim myFolderItems As Outlook.Items
            Dim myMessageItem As Outlook.MailItem
            Dim myAttachments As Outlook.Attachments
            Dim myAttachment As Outlook.Attachment
            Dim Item As New TagItems2
            Item = Me.ListView1.SelectedItems(0).Tag
            Dim iLoop As Integer
            myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
            For iLoop = 1 To myFolderItems.Count
                myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                If Not myMessageItem Is Nothing AndAlso myMessageItem.EntryID = Item.EntryID Then
                    myAttachments = myMessageItem.Attachments
                    myAttachment = myAttachments(Item.AttachmentID)
                    Exit For
                End If
            Next
            If myAttachment Is Nothing Then Exit Sub
            Me.SaveFileDialog1.FileName = myAttachment.FileName
            Dim iResult As System.Windows.Forms.DialogResult
            iResult = Me.SaveFileDialog1.ShowDialog
            If iResult = Windows.Forms.DialogResult.OK Then
                StatusBar1.Text = LanguageConfig.Attachments.MessageSave & myAttachment.FileName
                myAttachment.SaveAsFile(Me.SaveFileDialog1.FileName)
                MsgBox(LanguageConfig.Attachments.MessageSaved, MsgBoxStyle.Information, APP_TITLE)
            End If
            ' Runs on cancel as well as after saving, so the status always goes back to ready.
            StatusBar1.Text = LanguageConfig.Attachments.MessageReady
        End If
    End Sub

    ''' <summary>
    ''' Saves every listed attachment into one chosen folder, finding each row's message again by
    ''' EntryID.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Me.ListView1.Items.Count > 0 Then
            Dim myFolderItems As Outlook.Items
            Dim myMessageItem As Outlook.MailItem
            Dim myAttachments As Outlook.Attachments
            Dim myAttachment As Outlook.Attachment
            Dim iResult As DialogResult
            iResult = FolderBrowserDialog1.ShowDialog
            If iResult = Windows.Forms.DialogResult.OK Then
                ' Case-insensitive names already written in this run, so attachments that share a
                ' file name don't overwrite each other. Only names from this batch are checked,
                ' not files already in the folder.
                Dim SavedFiles As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For iLoop1 As Integer = 0 To Me.ListView1.Items.Count - 1
                    StatusBar1.Text = LanguageConfig.Attachments.MessageSaveOf & _
                                      (iLoop1 + 1).ToString & " / " & _
                                      Me.ListView1.Items.Count.ToString
                    Dim Item As New TagItems2
                    Item = Me.ListView1.Items(iLoop1).Tag
                    Dim iLoop As Integer
                    ' The folder is read again and scanned in full for every row.
                    myFolderItems = applicationObject.ActiveExplorer.CurrentFolder.Items
                    ' Reset for each row, so a row whose message is no longer found is skipped
                    ' instead of saving the previous row's attachment again.
                    myAttachment = Nothing

                    For iLoop = 1 To myFolderItems.Count
                        myMessageItem = TryCast(myFolderItems.Item(iLoop), Outlook.MailItem)
                        If Not myMessageItem Is Nothing AndAlso myMessageItem.EntryID = Item.EntryID Then
                            myAttachments = myMessageItem.Attachments
                            myAttachment = myAttachments(Item.AttachmentID)
                            Exit For
                        End If
                    Next
                    If myAttachment Is Nothing Then Continue For
                    Dim strFileName As String
                    strFileName = FolderBrowserDialog1.SelectedPath & "\" & IO.Path.GetFileName(myAttachment.FileName)
                    Dim iCopy As Integer = 1
                    ' Add returns False when the name is already taken, so the loop tries " (2)",
                    ' " (3)" and so on. With three rows named "a.txt", the files become a.txt, "a
                    ' (2).txt" and "a (3).txt". The third row fails on "a.txt" and "a (2).txt"
                    ' before "a (3).txt" succeeds.
                    Do Until SavedFiles.Add(strFileName)
                        iCopy += 1
                        strFileName = FolderBrowserDialog1.SelectedPath & "\" & IO.Path.GetFileNameWithoutExtension(myAttachment.FileName) & _
                                      " (" & iCopy.ToString & ")" & IO.Path.GetExtension(myAttachment.FileName)
                    Loop
                    myAttachment.SaveAsFile(strFileName)
                Next
                MsgBox(LanguageConfig.Attachments.MessageAllSaved, MsgBoxStyle.Information, APP_TITLE)
            End If
            StatusBar1.Text = LanguageConfig.Attachments.MessageReady
        End If
    End Sub

    ''' <summary>
    ''' The four view buttons act as a radio group. Each one checks itself, unchecks the other three
    ''' and sets the matching ListView view.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ToolStripButton5.Checked = True
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = False
        Me.ListView1.View = View.Details
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ToolStripButton5.Checked = False
        ToolStripButton6.Checked = True
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = False
        Me.ListView1.View = View.List
    End Sub

    ''' <summary>
    ''' Large-icon view can show the icons built for each row, because LoadAttachments keeps the
    ''' small and large lists at the same indexes.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        ToolStripButton5.Checked = False
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = True
        ToolStripButton8.Checked = False
        Me.ListView1.View = View.LargeIcon
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ToolStripButton5.Checked = False
        ToolStripButton6.Checked = False
        ToolStripButton7.Checked = False
        ToolStripButton8.Checked = True
        Me.ListView1.View = View.SmallIcon
    End Sub

    ''' <summary>
    ''' Shows the About box modally.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub

#End Region

    ''' <summary>
    ''' Everything needed to find an attachment again: the message's EntryID and the attachment's
    ''' 1-based position in its Attachments collection. As a Structure, it is boxed when stored in a
    ''' ListViewItem.Tag and copied when read back.
    ''' </summary>
    Public Structure TagItems2
        Public EntryID As String
        Public AttachmentID As Integer
    End Structure

End Class
