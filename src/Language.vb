''' <summary>
''' Defines the interface text as one structure per window or toolbar button, with English and
''' Russian implementations that fill those structures. Each implementation assigns its strings once
''' in its constructor into private structure fields. Each accessor only returns the matching field.
''' Because the groups are structures, every call hands back a copy, so a caller that edits the
''' result never changes the language object. The LanguageConfig field in modMain holds whichever
''' ILanguage instance code assigns to it.
''' </summary>
Public Interface ILanguage
  ''' <summary>
  ''' Each function returns a whole group rather than a single string, so callers fetch one
  ''' structure and read the members they need from it.
  ''' </summary>
  Function ButtonRedirect() As Buttons
  Function ButtonDuplicates() As Buttons
  Function ButtonAttachments() As Buttons
  Function ButtonAutomator() As Buttons
  Function Redirect() As RedirectItems
  Function Duplicates() As DuplicatesItems
  Function Attachments() As AttachmentsItems
  Function SelectFolder() As SelectFolderItems
  Function About() As AboutItems
  Function Automator() As AutomatorItems
  ''' <summary>
  ''' Holds a caption and tooltip pair. AttachmentsItems reuses it for its toolbar entries, where
  ''' both implementations set only TooltipText, so Caption there stays Nothing.
  ''' </summary>
  Structure Buttons
    Dim Caption As String
    Dim TooltipText As String
  End Structure
  ''' <summary>
  ''' Holds only a caption, which both implementations set to the same word as the ButtonAutomator
  ''' caption.
  ''' </summary>
  Structure AutomatorItems
    Dim Caption As String
  End Structure
  ''' <summary>
  ''' Holds the strings for the redirect window: title, group box, labels, list column headers,
  ''' buttons and the two Message texts.
  ''' </summary>
  Structure RedirectItems
    Dim Title As String
    Dim Group As String
    Dim LabelTo As String
    Dim ColumnName As String
    Dim ColumnEmail As String
    Dim CheckBox As String
    Dim CheckBoxList As String
    Dim ButtonSend As String
    Dim ButtonClose As String
    Dim ButtonAbout As String
    Dim ButtonTo As String
    Dim MessageNoEmail As String
    Dim MessageNoItems As String
  End Structure
  ''' <summary>
  ''' In the English text, the Period members name time ranges from all items to the last year. The
  ''' Fields members name e-mail, subject and body, and the Combo members name delete, move, copy
  ''' and select actions.
  ''' </summary>
  Structure DuplicatesItems
    Dim Title As String
    Dim GroupParameters As String
    Dim GroupAction As String
    Dim LabelPeriod As String
    Dim LabelFields As String
    Dim LabelFolder As String
    Dim ButtonStart As String
    Dim ButtonStop As String
    Dim ButtonBrowse As String
    Dim ButtonFinish As String
    Dim ButtonClose As String
    Dim ButtonAbout As String
    Dim ColumnEmail As String
    Dim ColumnSubject As String
    Dim ColumnDate As String
    Dim ComboDeleted As String
    Dim ComboMove As String
    Dim ComboCopy As String
    Dim ComboSelect As String
    Dim PeriodAll As String
    Dim PeriodLastDay As String
    Dim PeriodLastWeek As String
    Dim PeriodLastMonth As String
    Dim PeriodLastYear As String
    Dim FieldsEmail As String
    Dim FieldsSubject As String
    Dim FieldsBody As String
    ''' <summary>
    ''' Both implementations end this text with a space, so a value appended after it stays
    ''' separated from the words.
    ''' </summary>
    Dim MessageFind As String
    Dim MessageNoFolderSelected As String
    Dim FindInSubfolders As String
  End Structure
  Structure SelectFolderItems
    Dim Caption As String
    Dim ButtonOK As String
    Dim ButtonClose As String
  End Structure
  ''' <summary>
  ''' These nested Buttons fields can be assigned member by member only through a variable or field,
  ''' as the constructors do with _Attachments. Writing Attachments().ButtonSave.TooltipText = "x"
  ''' does not compile, because a function result is a value.
  ''' </summary>
  Structure AttachmentsItems
    Dim Title As String
    Dim ButtonMessage As Buttons
    Dim ButtonAttachment As Buttons
    Dim ButtonSave As Buttons
    Dim ButtonSaveAll As Buttons
    Dim ButtonDetails As Buttons
    Dim ButtonList As Buttons
    Dim ButtonLargeIcon As Buttons
    Dim ButtonSmallIcon As Buttons
    Dim ButtonAbout As Buttons
    Dim ColumnFileName As String
    Dim ColumnSubject As String
    Dim ColumnEmail As String
    Dim ColumnDate As String
    ''' <summary>
    ''' MessageReadAttachments, MessageSave and MessageSaveOf all end with a space in both
    ''' implementations, so text appended after them reads as a separate word.
    ''' </summary>
    Dim MessageReadAttachments As String
    Dim MessageReady As String
    Dim MessageFileFormat As String
    Dim MessageSave As String
    Dim MessageSaveOf As String
    Dim MessageSaved As String
    Dim MessageAllSaved As String
  End Structure
  ''' <summary>
  ''' MessageFirst and MessageSecond are full paragraphs, while the other members are short labels.
  ''' </summary>
  Structure AboutItems
    Dim Title As String
    Dim Version As String
    Dim MessageFirst As String
    Dim MessageSecond As String
    Dim MessageDonate As String
    Dim MessageHomePage As String
  End Structure
End Interface

''' <summary>
''' The explicit values pin Large to 0 and Small to 1. Code that stores or compares the size as an
''' integer keeps the same meaning even if the members are reordered.
''' </summary>
Public Enum IconSize
  Large = 0
  Small = 1
End Enum

''' <summary>
''' Holds the English text for every group. The constructor fills the fields and the accessors below
''' only return them, so an instance does not change after construction.
''' </summary>
Public Class English
  Implements ILanguage
  ''' <summary>
  ''' The four Buttons fields have no initializer. As structure fields they start with every string
  ''' Nothing, which is the same value the explicit New initializers below produce.
  ''' </summary>
  Private _ButtonRedirect As ILanguage.Buttons
  Private _ButtonDuplicates As ILanguage.Buttons
  Private _ButtonAttachments As ILanguage.Buttons
  Private _ButtonAutomator As ILanguage.Buttons
  Private _Redirect As ILanguage.RedirectItems = New ILanguage.RedirectItems
  Private _Duplicates As ILanguage.DuplicatesItems = New ILanguage.DuplicatesItems
  Private _Attachments As ILanguage.AttachmentsItems = New ILanguage.AttachmentsItems
  Private _Automator As ILanguage.AutomatorItems = New ILanguage.AutomatorItems
  Private _SelectFolder As ILanguage.SelectFolderItems = New ILanguage.SelectFolderItems
  Private _About As ILanguage.AboutItems = New ILanguage.AboutItems
  ''' <summary>
  ''' Sets each string once. Any member left out, such as Caption on the nested Attachments buttons,
  ''' stays Nothing, so a caller reading it gets Nothing rather than text.
  ''' </summary>
  Public Sub New()
    _ButtonRedirect.Caption = "Redirect"
    _ButtonRedirect.TooltipText = "Redirect"
    ' Redirect members are assigned in two separate runs in this constructor. Both runs write to
    ' the same _Redirect field, so the finished structure holds all of them.
    _Redirect.LabelTo = "To:"
    _Redirect.CheckBoxList = "From List"
    _ButtonDuplicates.Caption = "Duplicates"
    _ButtonDuplicates.TooltipText = "Duplicates"
    _ButtonAttachments.Caption = "Attachments"
    _ButtonAttachments.TooltipText = "Attachments"
    _ButtonAutomator.Caption = "Automator"
    _ButtonAutomator.TooltipText = "Automator properties"
    _Automator.Caption = "Automator"
    _Redirect.Title = "Redirect"
    _Redirect.Group = "Redirect"
    _Redirect.ColumnName = "Name"
    _Redirect.ColumnEmail = "Email"
    _Redirect.CheckBox = "Send copy"
    _Redirect.ButtonSend = "Send"
    _Redirect.ButtonClose = "Close"
    _Redirect.ButtonAbout = "About"
    _Redirect.ButtonTo = "To..."
    _Redirect.MessageNoEmail = "Enter e-mail address!"
    _Redirect.MessageNoItems = "No Items Selected!"
    _Duplicates.Title = "Duplicates"
    _Duplicates.GroupParameters = "Parameters"
    _Duplicates.GroupAction = "Action"
    _Duplicates.LabelPeriod = "Period"
    _Duplicates.LabelFields = "Fields"
    _Duplicates.LabelFolder = "Folder"
    _Duplicates.ButtonStart = "Start"
    _Duplicates.ButtonStop = "Stop"
    _Duplicates.ButtonBrowse = "Browse"
    _Duplicates.ButtonFinish = "Finish"
    _Duplicates.ButtonClose = "Close"
    _Duplicates.ButtonAbout = "About"
    _Duplicates.ColumnEmail = "E-Mail"
    _Duplicates.ColumnSubject = "Subject"
    _Duplicates.ColumnDate = "Date"
    _Duplicates.ComboDeleted = "Move to Deleted folder"
    _Duplicates.ComboMove = "Move to folder..."
    _Duplicates.ComboCopy = "Copy to folder..."
    _Duplicates.ComboSelect = "Select"
    _Duplicates.PeriodAll = "All"
    _Duplicates.PeriodLastDay = "Last Day"
    _Duplicates.PeriodLastWeek = "Last Week"
    _Duplicates.PeriodLastMonth = "Last Month"
    _Duplicates.PeriodLastYear = "Last Year"
    _Duplicates.FieldsEmail = "E-mail"
    _Duplicates.FieldsSubject = "Subject"
    _Duplicates.FieldsBody = "Body"
    _Duplicates.MessageFind = "Find duplicates: "
    _Duplicates.MessageNoFolderSelected = "No folder selected"
    _Duplicates.FindInSubfolders = "Find in subfolders"
    _Attachments.Title = "Attachments"
    ' This writes through the field itself, so the nested Buttons value inside _Attachments is
    ' changed in place rather than on a temporary copy.
    _Attachments.ButtonMessage.TooltipText = "Open message"
    _Attachments.ButtonAttachment.TooltipText = "Open attachment"
    _Attachments.ButtonSave.TooltipText = "Save selected"
    _Attachments.ButtonSaveAll.TooltipText = "Save all"
    _Attachments.ButtonDetails.TooltipText = "Details"
    _Attachments.ButtonList.TooltipText = "List"
    _Attachments.ButtonLargeIcon.TooltipText = "Large icons"
    _Attachments.ButtonSmallIcon.TooltipText = "Small icons"
    _Attachments.ButtonAbout.TooltipText = "About"
    _Attachments.ColumnFileName = "File name"
    _Attachments.ColumnSubject = "Subject"
    _Attachments.ColumnEmail = "E-mail"
    _Attachments.ColumnDate = "Date"
    _Attachments.MessageReadAttachments = "Read attachments: "
    _Attachments.MessageReady = "Ready"
    _Attachments.MessageFileFormat = "File format not supported"
    _Attachments.MessageSave = "Save "
    _Attachments.MessageSaveOf = "Save "
    _Attachments.MessageSaved = "File saved"
    _Attachments.MessageAllSaved = "All files saved"
    _SelectFolder.Caption = "Select folder"
    _SelectFolder.ButtonOK = "OK"
    _SelectFolder.ButtonClose = "Close"
    _About.Title = "About RIA-Media Viewer"
    _About.Version = "Version"
    _About.MessageFirst = "If you find Add-ins useful, please make a donation. The default amount is only $10, but if you want to donate more, specify the number of donations to make on the page. Your support will help others in need."
    ' Each doubled quote inside the literal yields a single quote mark in the resulting string.
    _About.MessageSecond = "You could ""target you donation"" to speed-up realization of a particular feature (or resolving a particular bug report). To achieve this, you should contact us before/after your donation - describe your ""target feature"" in email letter sent to soft@addin-vendor.example, indicating your donation`s amount also."
    _About.MessageDonate = "Donate Now!"
    _About.MessageHomePage = "Home page"
  End Sub

  ''' <summary>
  ''' Returns a copy of the stored structure. Changing fields on the result leaves this instance's
  ''' text unchanged, so later calls still see the original strings.
  ''' </summary>
  Public Function ButtonAttachments() As ILanguage.Buttons Implements ILanguage.ButtonAttachments
    Return _ButtonAttachments
  End Function

  Public Function ButtonDuplicates() As ILanguage.Buttons Implements ILanguage.ButtonDuplicates
    Return _ButtonDuplicates
  End Function

  Public Function ButtonRedirect() As ILanguage.Buttons Implements ILanguage.ButtonRedirect
    Return _ButtonRedirect
  End Function

  ''' <summary>
  ''' For example, Redirect().Title gives "Redirect" here and the Russian title from the Russian
  ''' class, because both classes fill the same member of the same structure type.
  ''' </summary>
  Public Function Redirect() As ILanguage.RedirectItems Implements ILanguage.Redirect
    Return _Redirect
  End Function

  Public Function Duplicates() As ILanguage.DuplicatesItems Implements ILanguage.Duplicates
    Return _Duplicates
  End Function

  Public Function Attachments() As ILanguage.AttachmentsItems Implements ILanguage.Attachments
    Return _Attachments
  End Function

  Public Function SelectFolder() As ILanguage.SelectFolderItems Implements ILanguage.SelectFolder
    Return _SelectFolder
  End Function

  Public Function About() As ILanguage.AboutItems Implements ILanguage.About
    Return _About
  End Function

  Public Function Automator() As ILanguage.AutomatorItems Implements ILanguage.Automator
    Return _Automator
  End Function

  ''' <summary>
  ''' ButtonAutomator and Automator return separate structures even though both carry the same
  ''' caption text, so each can be changed independently.
  ''' </summary>
  Public Function ButtonAutomator() As ILanguage.Buttons Implements ILanguage.ButtonAutomator
    Return _ButtonAutomator
  End Function
End Class

''' <summary>
''' Holds the Russian text, using the same field layout and accessors as English. A member added to
''' any structure must be assigned in both constructors; otherwise this language returns Nothing for
''' it.
''' </summary>
Public Class Russian
  Implements ILanguage
  ''' <summary>
  ''' As in English, these uninitialized Buttons fields start with all strings Nothing until the
  ''' constructor sets them.
  ''' </summary>
  Private _ButtonRedirect As ILanguage.Buttons
  Private _ButtonDuplicates As ILanguage.Buttons
  Private _ButtonAttachments As ILanguage.Buttons
  Private _ButtonAutomator As ILanguage.Buttons
  Private _Redirect As ILanguage.RedirectItems = New ILanguage.RedirectItems
  Private _Duplicates As ILanguage.DuplicatesItems = New ILanguage.DuplicatesItems
  Private _Attachments As ILanguage.AttachmentsItems = New ILanguage.AttachmentsItems
  Private _Automator As ILanguage.AutomatorItems = New ILanguage.AutomatorItems
  Private _SelectFolder As ILanguage.SelectFolderItems = New ILanguage.SelectFolderItems
  Private _About As ILanguage.AboutItems = New ILanguage.AboutItems
  ''' <summary>
  ''' Assigns the same members as the English constructor in a slightly different order. The order
  ''' has no effect, because every line writes a distinct member.
  ''' </summary>
  Public Sub New()
    _ButtonRedirect.Caption = "Перенаправить"
    _ButtonRedirect.TooltipText = "Перенаправить сообщения"
    _ButtonDuplicates.Caption = "Дубликаты"
    _ButtonDuplicates.TooltipText = "Удалить дубликаты"
    _ButtonAttachments.Caption = "Вложения"
    _ButtonAttachments.TooltipText = "Просмотр вложений"
    _ButtonAutomator.Caption = "Автоматор"
    _ButtonAutomator.TooltipText = "Настройка Автоматора"
    _Automator.Caption = "Автоматор"
    _Redirect.LabelTo = "Кому:"
    _Redirect.CheckBoxList = "Из списка"
    _Redirect.Title = "Перенаправить"
    _Redirect.Group = "Перенаправить"
    _Redirect.ColumnName = "Имя"
    _Redirect.ColumnEmail = "Адрес"
    _Redirect.CheckBox = "Отправить копию"
    _Redirect.ButtonSend = "Отправить"
    _Redirect.ButtonClose = "Закрыть"
    _Redirect.ButtonAbout = "О программе"
    _Redirect.ButtonTo = "Кому..."
    _Redirect.MessageNoEmail = "Необходимо ввести адрес!"
    _Redirect.MessageNoItems = "Ничего не выбрано!"
    _Duplicates.Title = "Дубликаты"
    _Duplicates.GroupParameters = "Параметры"
    _Duplicates.GroupAction = "Действие"
    _Duplicates.LabelPeriod = "Период"
    _Duplicates.LabelFields = "Поля"
    _Duplicates.LabelFolder = "Папка"
    _Duplicates.ButtonStart = "Старт"
    _Duplicates.ButtonStop = "Стоп"
    _Duplicates.ButtonBrowse = "Выбрать"
    _Duplicates.ButtonFinish = "Финиш"
    _Duplicates.ButtonClose = "Закрыть"
    _Duplicates.ButtonAbout = "О программе"
    _Duplicates.ColumnEmail = "Адрес"
    _Duplicates.ColumnSubject = "Тема"
    _Duplicates.ColumnDate = "Дата"
    _Duplicates.ComboDeleted = "Переместить в папку Удаленные"
    _Duplicates.ComboMove = "Переместить в папку..."
    _Duplicates.ComboCopy = "Скопировать в папку..."
    _Duplicates.ComboSelect = "Выбрать"
    _Duplicates.PeriodAll = "Все"
    _Duplicates.PeriodLastDay = "День"
    _Duplicates.PeriodLastWeek = "Неделя"
    _Duplicates.PeriodLastMonth = "Месяц"
    _Duplicates.PeriodLastYear = "Год"
    _Duplicates.FieldsEmail = "Адрес"
    _Duplicates.FieldsSubject = "Тема"
    _Duplicates.FieldsBody = "Тело"
    _Duplicates.MessageFind = "Найдено дубликатов: "
    _Duplicates.MessageNoFolderSelected = "Папка не выбрана"
    _Duplicates.FindInSubfolders = "Искать в подпапках"
    _Attachments.Title = "Вложения"
    ' As in English, only the tooltips of the nested toolbar Buttons are set, so their captions
    ' remain Nothing.
    _Attachments.ButtonMessage.TooltipText = "Открыть сообщение"
    _Attachments.ButtonAttachment.TooltipText = "Открыть вложение"
    _Attachments.ButtonSave.TooltipText = "Сохранить выделенное"
    _Attachments.ButtonSaveAll.TooltipText = "Сохранить все"
    _Attachments.ButtonDetails.TooltipText = "Таблица"
    _Attachments.ButtonList.TooltipText = "Список"
    _Attachments.ButtonLargeIcon.TooltipText = "Плитка"
    _Attachments.ButtonSmallIcon.TooltipText = "Значки"
    _Attachments.ButtonAbout.TooltipText = "О программе"
    _Attachments.ColumnFileName = "Имя файла"
    _Attachments.ColumnSubject = "Тема"
    _Attachments.ColumnEmail = "Адрес"
    _Attachments.ColumnDate = "Дата"
    _Attachments.MessageReadAttachments = "Чтение вложений: "
    _Attachments.MessageReady = "Готово"
    _Attachments.MessageFileFormat = "Формат файла не поддерживается"
    _Attachments.MessageSave = "Сохранение "
    _Attachments.MessageSaveOf = "Сохранено "
    _Attachments.MessageSaved = "Файл сохранен"
    _Attachments.MessageAllSaved = "Все файлы сохранены"
    _SelectFolder.Caption = "Выбор папки"
    _SelectFolder.ButtonOK = "OK"
    _SelectFolder.ButtonClose = "Закрыть"
    _About.Title = "О программе RIA-Media Add-ins"
    _About.Version = "Версия"
    _About.MessageFirst = "Если Вы находите наш продукт удобным, пожалуйста, сделайте добровольное пожертвование. Сумма составляет всего $10, но если Вы хотите пожертвовать больше, укажите число пожертвований на указанной странице. Ваша поддержка поможет другим пользователям."
    ' As in the English text, each doubled quote becomes a single quote mark in the string.
    _About.MessageSecond = "Вы также можете внести добровольное пожертвование ""целевым образом"", на реализацию какого-то конкретного пожелания. Для этого до или после отправки пожертвования напишите на soft@addin-vendor.example письмо, в котором укажите, какую сумму и для ускорения реализации чего именно Вы жертвуете."
    _About.MessageDonate = "Пожертвовать!"
    _About.MessageHomePage = "Домашняя страница"
  End Sub

  ''' <summary>
  ''' As with the English accessors, each function returns a copy of the filled structure, so
  ''' callers cannot alter this instance.
  ''' </summary>
  Public Function ButtonAttachments() As ILanguage.Buttons Implements ILanguage.ButtonAttachments
    Return _ButtonAttachments
  End Function

  Public Function ButtonDuplicates() As ILanguage.Buttons Implements ILanguage.ButtonDuplicates
    Return _ButtonDuplicates
  End Function

  Public Function ButtonRedirect() As ILanguage.Buttons Implements ILanguage.ButtonRedirect
    Return _ButtonRedirect
  End Function

  Public Function Redirect() As ILanguage.RedirectItems Implements ILanguage.Redirect
    Return _Redirect
  End Function

  Public Function Duplicates() As ILanguage.DuplicatesItems Implements ILanguage.Duplicates
    Return _Duplicates
  End Function

  Public Function Attachments() As ILanguage.AttachmentsItems Implements ILanguage.Attachments
    Return _Attachments
  End Function

  Public Function SelectFolder() As ILanguage.SelectFolderItems Implements ILanguage.SelectFolder
    Return _SelectFolder
  End Function

  Public Function About() As ILanguage.AboutItems Implements ILanguage.About
    Return _About
  End Function

  Public Function Automator() As ILanguage.AutomatorItems Implements ILanguage.Automator
    Return _Automator
  End Function

  Public Function ButtonAutomator() As ILanguage.Buttons Implements ILanguage.ButtonAutomator
    Return _ButtonAutomator
  End Function
End Class
