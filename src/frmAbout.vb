''' <summary>
''' Sets the About window's caption and labels from LanguageConfig's About texts when it loads,
''' putting the version of the assembly that holds frmAbout after the version label's text.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LanguageConfig.About.Title
        lblVersion.Text = LanguageConfig.About.Version & " " & GetType(frmAbout).Assembly.GetName.Version.ToString
        lblMessageFirst.Text = LanguageConfig.About.MessageFirst
        lblMessageSecond.Text = LanguageConfig.About.MessageSecond
        lblDonate.Text = LanguageConfig.About.MessageDonate
        lblHomePage.Text = LanguageConfig.About.MessageHomePage
    End Sub

End Class
