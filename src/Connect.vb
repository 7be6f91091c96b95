Imports System.Runtime.InteropServices
Imports Extensibility
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

''' <summary>
''' The add-in's connection class, which Outlook creates by its ProgId and connects at start-up.
''' </summary>
<ProgId("DaltaDex.Connect")> _
Public Class Connect
    Implements IDTExtensibility2

    Private applicationObject As Outlook.Application
    Private WithEvents ButtonAttachments As CommandBarButton

    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As ext_ConnectMode, ByVal addInInst As Object, ByRef custom As Array) Implements IDTExtensibility2.OnConnection
        ' Kept for OnStartupComplete, which reaches the active explorer through it, and for each
        ' attachments window the button opens.
        applicationObject = application
        ' Texts are chosen once, at connection: a UI culture whose two-letter code is "ru" (ru-RU,
        ' for example) gets Russian, and any other culture gets English. Everything shown later
        ' reads LanguageConfig, so this must come before OnStartupComplete.
        If Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "ru" Then
            LanguageConfig = New Russian
        Else
            LanguageConfig = New English
        End If
    End Sub

    Public Sub OnStartupComplete(ByRef custom As Array) Implements IDTExtensibility2.OnStartupComplete
        ' Temporary:=True asks Office not to keep the button once Outlook closes, so the button is
        ' added again at each start-up, on the active explorer's "Standard" bar.
        ButtonAttachments = applicationObject.ActiveExplorer.CommandBars("Standard").Controls.Add(Temporary:=True)
        ButtonAttachments.Caption = LanguageConfig.ButtonAttachments.Caption
        ButtonAttachments.TooltipText = LanguageConfig.ButtonAttachments.TooltipText
        ButtonAttachments.Style = MsoButtonStyle.msoButtonCaption
    End Sub

    Private Sub ButtonAttachments_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles ButtonAttachments.Click
        ' Each click opens another non-modal window and gives it the application before it is
        ' shown.
        Dim frm As New frmAttachments
        frm.applicationObject = applicationObject
        frm.Show()
    End Sub

    Public Sub OnDisconnection(ByVal removeMode As ext_DisconnectMode, ByRef custom As Array) Implements IDTExtensibility2.OnDisconnection
    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As Array) Implements IDTExtensibility2.OnAddInsUpdate
    End Sub

    Public Sub OnBeginShutdown(ByRef custom As Array) Implements IDTExtensibility2.OnBeginShutdown
    End Sub
End Class
