' Stand-in for Office's command bars (Microsoft.Office.Core) and Extensibility.dll, which can't be had
' here: the members that the add-in and Outlook's stand-in call.

Namespace Microsoft.Office.Core

    Public Class CommandBars
        Private ReadOnly _Bars As New Dictionary(Of String, CommandBar)

        Default Public ReadOnly Property Item(ByVal name As String) As CommandBar
            Get
                ' Any name gives a bar, made on first use; Office raises an error for an unknown
                ' bar.
                If Not _Bars.ContainsKey(name) Then _Bars(name) = New CommandBar
                Return _Bars(name)
            End Get
        End Property
    End Class

    Public Class CommandBar
        Public ReadOnly Property Controls As New CommandBarControls
    End Class

    Public Class CommandBarControls
        Inherits ObjectModel.Collection(Of CommandBarButton)

        ''' <summary>
        ''' Temporary is ignored here; Office drops a temporary control when it closes.
        ''' </summary>
        Public Overloads Function Add(Optional ByVal Temporary As Object = Nothing) As CommandBarButton
            Dim button As New CommandBarButton
            MyBase.Add(button)
            Return button
        End Function
    End Class

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
    End Enum

    Public Class CommandBarButton
        Public Property Caption As String
        Public Property TooltipText As String
        Public Property Style As MsoButtonStyle

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        ''' <summary>What Office does when the button is pressed.</summary>
        Public Sub Execute()
            RaiseEvent Click(Me, False)
        End Sub
    End Class

End Namespace

Namespace Extensibility

    Public Enum ext_ConnectMode
        ext_cm_Startup = 1
    End Enum

    Public Enum ext_DisconnectMode
        ext_dm_HostShutdown = 0
    End Enum

    Public Interface IDTExtensibility2
        Sub OnConnection(ByVal Application As Object, ByVal ConnectMode As ext_ConnectMode, ByVal AddInInst As Object, ByRef custom As Array)
        Sub OnDisconnection(ByVal RemoveMode As ext_DisconnectMode, ByRef custom As Array)
        Sub OnAddInsUpdate(ByRef custom As Array)
        Sub OnStartupComplete(ByRef custom As Array)
        Sub OnBeginShutdown(ByRef custom As Array)
    End Interface

End Namespace
