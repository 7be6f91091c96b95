Imports System.IO
Imports MimeKit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the add-in the way Outlook's stand-in does, over messages that a test writes, and answers
''' the modal dialogs that the add-in opens.
''' </summary>
Friend Module Harness

    ''' <summary>The explorer window of the last start.</summary>
    Public Explorer As Form

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Writes one message; each attachment's bytes are its own file name.</summary>
    Public Sub WriteMessage(ByVal folder As String, ByVal name As String, ByVal from As String, ByVal subject As String, ByVal received As DateTimeOffset, ByVal ParamArray attachments As String())
        Dim body As New BodyBuilder With {.TextBody = "Body of " & subject}
        For Each attachment As String In attachments
            body.Attachments.Add(attachment, System.Text.Encoding.UTF8.GetBytes(attachment))
        Next
        Dim message As New MimeMessage With {.Subject = subject, .Date = received, .Body = body.ToMessageBody}
        message.From.Add(New MailboxAddress("", from))
        message.To.Add(New MailboxAddress("", "you@example.com"))
        message.WriteTo(Path.Combine(folder, name & ".eml"))
    End Sub

    ''' <summary>Writes a delivery report, which Outlook's folder holds as a ReportItem.</summary>
    Public Sub WriteReport(ByVal folder As String, ByVal name As String)
        Dim message As New MimeMessage With {.Subject = "Undeliverable", .Body = New MultipartReport("delivery-status") From {New TextPart("plain") With {.Text = "Not delivered"}}}
        message.From.Add(New MailboxAddress("", "postmaster@example.com"))
        message.WriteTo(Path.Combine(folder, name & ".eml"))
    End Sub

    ''' <summary>Starts the host over the folder, clicks its Attachments button and waits for the list.</summary>
    Public Function OpenAttachments(ByVal folder As String) As frmAttachments
        Explorer = OutlookHost.Start(folder, "DaltaDex.Connect")
        Explorer.Show()
        ExplorerButton.PerformClick()
        Dim window As frmAttachments = Nothing
        ' A listing that fails shows its error, which is answered, and the wait times out.
        Using answerer As New DialogAnswerer
            WaitFor(Function()
                        window = Application.OpenForms.OfType(Of frmAttachments).LastOrDefault
                        Return window IsNot Nothing AndAlso window.StatusBar1.Text = LanguageConfig.Attachments.MessageReady
                    End Function)
        End Using
        Return window
    End Function

    ''' <summary>The button that the add-in put on the explorer's toolbar.</summary>
    Public Function ExplorerButton() As ToolStripItem
        Return Explorer.Controls.OfType(Of ToolStrip).Single.Items(0)
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do Until condition()
            If Now > until Then Throw New TimeoutException
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub CloseAll()
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToList
            window.Close()
            window.Dispose()
        Next
        Application.DoEvents()
    End Sub

End Module

''' <summary>
''' Answers each modal dialog as it opens: OK, or Cancel for a file dialog when told to. Shown keeps
''' what each showed: "title: text", where a message box's text is its message and another dialog's the
''' texts of its controls, joined by " | ".
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly _Seen As New List(Of Form)
    Private ReadOnly _Answered As New List(Of Form)
    Private ReadOnly _Timer As New Timer With {.Interval = 100}

    Public Sub New(Optional ByVal accept As Boolean = True)
        AddHandler _Timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not _Answered.Contains(f)).ToList
                    ' Answered a tick after it is first seen, once its modal loop runs.
                    If Not _Seen.Contains(dialog) Then
                        _Seen.Add(dialog)
                        Continue For
                    End If
                    _Answered.Add(dialog)
                    Dim message As Reflection.FieldInfo = dialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    Shown.Add(dialog.Text & ": " & If(message Is Nothing, String.Join(" | ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text)), message.GetValue(dialog)))
                    If accept OrElse dialog.CancelButton Is Nothing Then
                        dialog.AcceptButton.PerformClick()
                    Else
                        dialog.CancelButton.PerformClick()
                    End If
                Next
            End Sub
        _Timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Dispose()
    End Sub
End Class
