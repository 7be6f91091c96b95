' Stand-in for Outlook's object model (Microsoft.Office.Interop.Outlook), which can't be had here.
' Its current folder is a directory of .eml files, one item a file in name order, read with MimeKit:
' a delivery or read report (multipart/report) is a ReportItem, any other message a MailItem.
Imports MimeKit

Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Private ReadOnly _Explorer As Explorer

        Public Sub New(ByVal folder As String)
            _Explorer = New Explorer(New MAPIFolder(folder))
        End Sub

        Public Function ActiveExplorer() As Explorer
            Return _Explorer
        End Function
    End Class

    Public Class Explorer
        Public ReadOnly Property CurrentFolder As MAPIFolder
        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars

        Friend Sub New(ByVal folder As MAPIFolder)
            CurrentFolder = folder
        End Sub
    End Class

    Public Class MAPIFolder
        Private ReadOnly _Path As String

        Friend Sub New(ByVal path As String)
            _Path = path
        End Sub

        Public ReadOnly Property Items As Items
            Get
                Dim files As String() = System.IO.Directory.GetFiles(_Path, "*.eml")
                Array.Sort(files, StringComparer.Ordinal)
                Return New Items(files)
            End Get
        End Property
    End Class

    Public Class Items
        Private ReadOnly _Files As String()

        Friend Sub New(ByVal files As String())
            _Files = files
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Files.Length
            End Get
        End Property

        ''' <summary>1-based, as in Outlook.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Dim message As MimeMessage = MimeMessage.Load(_Files(index - 1))
                If TypeOf message.Body Is MultipartReport Then Return New ReportItem
                Return New MailItem(_Files(index - 1), message)
            End Get
        End Property
    End Class

    Public Class MailItem
        Private ReadOnly _Message As MimeMessage
        Public ReadOnly Property EntryID As String
        Public ReadOnly Property Attachments As Attachments

        Friend Sub New(ByVal file As String, ByVal message As MimeMessage)
            _Message = message
            ' The entry ID here is the file name, such as "1.eml"; Outlook's is an opaque store
            ' identifier.
            EntryID = System.IO.Path.GetFileName(file)
            Attachments = New Attachments(_Message.Attachments.OfType(Of MimePart).ToList)
        End Sub

        Public ReadOnly Property Subject As String
            Get
                Return _Message.Subject
            End Get
        End Property

        Public ReadOnly Property SenderEmailAddress As String
            Get
                Return _Message.From.Mailboxes.First.Address
            End Get
        End Property

        ''' <summary>"EX" for an Exchange sender (an X.500 address), "SMTP" otherwise.</summary>
        Public ReadOnly Property SenderEmailType As String
            Get
                ' Guessed here from the address's "/O=" prefix; Outlook reports the type stored
                ' with the item.
                Return If(SenderEmailAddress.StartsWith("/O=", StringComparison.OrdinalIgnoreCase), "EX", "SMTP")
            End Get
        End Property

        Public ReadOnly Property ReceivedTime As Date
            Get
                ' Taken here from the message's Date header, which is when it was sent; Outlook
                ' gives the time the item arrived.
                Return _Message.Date.LocalDateTime
            End Get
        End Property

        ''' <summary>Shows the message in a window that does not block, as Outlook's inspector does.</summary>
        Public Sub Display()
            Dim text As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill,
                .ScrollBars = ScrollBars.Vertical,
                .Text = String.Join(vbCrLf, "From: " & SenderEmailAddress, "Subject: " & Subject,
                                    "Date: " & ReceivedTime.ToString, "", _Message.TextBody)}
            Dim window As New Form With {.Text = Subject, .Width = 500, .Height = 400}
            window.Controls.Add(text)
            window.Show()
        End Sub
    End Class

    ''' <summary>A report in the folder; the add-in calls none of its members.</summary>
    Public Class ReportItem
    End Class

    Public Class Attachments
        Private ReadOnly _Parts As List(Of MimePart)

        Friend Sub New(ByVal parts As List(Of MimePart))
            _Parts = parts
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _Parts.Count
            End Get
        End Property

        ''' <summary>1-based, as in Outlook.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Attachment
            Get
                Return New Attachment(_Parts(index - 1))
            End Get
        End Property
    End Class

    Public Class Attachment
        Private ReadOnly _Part As MimePart

        Friend Sub New(ByVal part As MimePart)
            _Part = part
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return _Part.FileName
            End Get
        End Property

        Public Sub SaveAsFile(ByVal path As String)
            Using stream As System.IO.Stream = System.IO.File.Create(path)
                _Part.Content.DecodeTo(stream)
            End Using
        End Sub
    End Class

End Namespace
