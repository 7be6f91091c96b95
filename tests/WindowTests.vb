Imports System.Globalization

Public Class WindowTests
    Implements IDisposable

    Private ReadOnly _Folder As String = NewFolder()

    ''' <summary>
    ''' One message with one attachment is enough for the list to reach Ready.
    ''' </summary>
    Public Sub New()
        WriteMessage(_Folder, "1", "anna@example.com", "Report", Now, "report.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub EachViewButtonSetsItsViewAndIsTheOnlyOneChecked()
        Dim window As frmAttachments = OpenAttachments(_Folder)
        Dim buttons = {window.ToolStripButton5, window.ToolStripButton6, window.ToolStripButton7, window.ToolStripButton8}
        ' The view buttons pair by index with these views: 5 Details, 6 List, 7 LargeIcon, 8
        ' SmallIcon.
        Dim views = {View.Details, View.List, View.LargeIcon, View.SmallIcon}

        ' Clicking from last to first makes each click also clear the button checked before. For
        ' example, after buttons(3) (SmallIcon), clicking buttons(2) must leave only index 2
        ' checked.
        For clicked As Integer = 3 To 0 Step -1
            ' A local copy, so the lambda below captures this pass's value, not the loop variable.
            Dim i As Integer = clicked
            buttons(i).PerformClick()
            Assert.Equal(views(i), window.ListView1.View)
            ' Expected is True at index i only, for example {False, False, True, False} for i = 2.
            Assert.Equal(buttons.Select(Function(button, j) j = i), buttons.Select(Function(button) button.Checked))
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTheLanguagesTextsAndTheVersion()
        Dim window As frmAttachments = OpenAttachments(_Folder)

        Using answerer As New DialogAnswerer
            window.ToolStripButton9.PerformClick()
            Dim texts As ILanguage.AboutItems = New English().About
            ' The dialog's control texts, in the order DialogAnswerer joins them: the version
            ' label, four message labels, then the OK button. The English texts assume a UI
            ' culture other than Russian.
            Assert.Equal({texts.Title & ": " & String.Join(" | ", "Version " & GetType(frmAbout).Assembly.GetName.Version.ToString,
                          texts.MessageFirst, texts.MessageSecond, texts.MessageDonate, texts.MessageHomePage, "OK")}, answerer.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub ARussianUICultureShowsRussianTexts()
        Dim culture As CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        ' The culture is read in OnConnection, so it is set before OpenAttachments, and it is
        ' restored in Finally so that later tests get English again.
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("ru-RU")
        Try
            Dim window As frmAttachments = OpenAttachments(_Folder)

            ' The explorer's button and the window's title share the same Russian caption.
            Assert.Equal("Вложения", ExplorerButton.Text)
            Assert.Equal("Вложения", window.Text)
            Assert.Equal({"Имя файла", "Тема", "Адрес", "Дата"}, window.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(column) column.Text))
            Assert.Equal("Открыть сообщение", window.ToolStripButton1.ToolTipText)
            Assert.Equal("О программе", window.ToolStripButton9.ToolTipText)
            Assert.Equal("Готово", window.StatusBar1.Text)
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub BothLanguagesFillEveryTextTheAddInShows()
        For Each language As ILanguage In {New English, New Russian}
            Dim texts As New List(Of Object) From {language.ButtonAttachments.Caption, language.ButtonAttachments.TooltipText}
            For Each part As Object In {language.Attachments, language.About}
                ' Every public field of each text group counts. A Buttons field contributes its
                ' tooltip.
                For Each field As Reflection.FieldInfo In part.GetType.GetFields
                    Dim value As Object = field.GetValue(part)
                    texts.Add(If(TypeOf value Is ILanguage.Buttons, CType(value, ILanguage.Buttons).TooltipText, value))
                Next
            Next
            ' Any text left as Nothing, in either language, fails.
            Assert.All(texts, AddressOf Assert.NotNull)
        Next
    End Sub
End Class
