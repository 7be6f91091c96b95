' Stand-in for Outlook itself: it loads a COM add-in by its ProgId from the assemblies beside it, as
' Outlook does from the registry, connects it, and shows the explorer with the command bar's buttons.
' Use: OutlookStandIn.exe FOLDER_OF_EML_FILES PROGID
Imports System.Runtime.InteropServices
Imports Extensibility
Imports Microsoft.Office.Interop

Public Module OutlookHost

    Public Sub Main(ByVal args As String())
        Application.Run(Start(args(0), args(1)))
    End Sub

    ''' <summary>Connects the add-in over the folder and returns the explorer's window, not yet shown.</summary>
    Public Function Start(ByVal folder As String, ByVal progId As String) As Form
        Dim outlookApplication As New Outlook.Application(folder)
        Dim addIn As IDTExtensibility2 = CreateAddIn(progId)
        Dim custom As Array = New Object() {}
        addIn.OnConnection(outlookApplication, ext_ConnectMode.ext_cm_Startup, addIn, custom)
        addIn.OnStartupComplete(custom)

        Dim explorer As New Form With {.Text = "Outlook - " & folder, .Width = 600, .Height = 400}
        Dim toolbar As New ToolStrip
        For Each button As Microsoft.Office.Core.CommandBarButton In outlookApplication.ActiveExplorer.CommandBars("Standard").Controls
            Dim item As New ToolStripButton(button.Caption) With {.ToolTipText = button.TooltipText}
            AddHandler item.Click, Sub() button.Execute()
            toolbar.Items.Add(item)
        Next
        explorer.Controls.Add(toolbar)
        AddHandler explorer.FormClosed,
            Sub()
                addIn.OnBeginShutdown(custom)
                addIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, custom)
            End Sub
        Return explorer
    End Function

    Private Function CreateAddIn(ByVal progId As String) As IDTExtensibility2
        Dim here As String = IO.Path.GetDirectoryName(GetType(OutlookHost).Assembly.Location)
        For Each file As String In IO.Directory.GetFiles(here, "*.dll")
            Dim types As Type()
            Try
                types = Reflection.Assembly.LoadFrom(file).GetTypes
            Catch
                Continue For
            End Try
            For Each candidate As Type In types
                Dim id = CType(Attribute.GetCustomAttribute(candidate, GetType(ProgIdAttribute)), ProgIdAttribute)
                If id IsNot Nothing AndAlso id.Value = progId Then Return Activator.CreateInstance(candidate)
            Next
        Next
        Throw New ArgumentException("No add-in is registered as " & progId)
    End Function

End Module
