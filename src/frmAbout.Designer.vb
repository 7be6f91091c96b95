<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblMessageFirst As System.Windows.Forms.Label
    Friend WithEvents lblMessageSecond As System.Windows.Forms.Label
    Friend WithEvents lblDonate As System.Windows.Forms.Label
    Friend WithEvents lblHomePage As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblMessageFirst = New System.Windows.Forms.Label
        Me.lblMessageSecond = New System.Windows.Forms.Label
        Me.lblDonate = New System.Windows.Forms.Label
        Me.lblHomePage = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 12)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(376, 16)
        Me.lblVersion.TabIndex = 0
        '
        'lblMessageFirst
        '
        Me.lblMessageFirst.Location = New System.Drawing.Point(12, 36)
        Me.lblMessageFirst.Name = "lblMessageFirst"
        Me.lblMessageFirst.Size = New System.Drawing.Size(376, 64)
        Me.lblMessageFirst.TabIndex = 1
        '
        'lblMessageSecond
        '
        Me.lblMessageSecond.Location = New System.Drawing.Point(12, 104)
        Me.lblMessageSecond.Name = "lblMessageSecond"
        Me.lblMessageSecond.Size = New System.Drawing.Size(376, 80)
        Me.lblMessageSecond.TabIndex = 2
        '
        'lblDonate
        '
        Me.lblDonate.Location = New System.Drawing.Point(12, 188)
        Me.lblDonate.Name = "lblDonate"
        Me.lblDonate.Size = New System.Drawing.Size(376, 16)
        Me.lblDonate.TabIndex = 3
        '
        'lblHomePage
        '
        Me.lblHomePage.Location = New System.Drawing.Point(12, 208)
        Me.lblHomePage.Name = "lblHomePage"
        Me.lblHomePage.Size = New System.Drawing.Size(376, 16)
        Me.lblHomePage.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(313, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 266)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblMessageFirst)
        Me.Controls.Add(Me.lblMessageSecond)
        Me.Controls.Add(Me.lblDonate)
        Me.Controls.Add(Me.lblHomePage)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub

End Class
