''' <summary>
''' Fills the about box from shared program values when it loads, and shows the Russian text block
''' only when LangPrograma is "Rus". The form centers itself on its owner on load and whenever its
''' visibility changes. A user close is cancelled and the form is hidden instead, so the same
''' instance can be shown again. The owner is re-enabled on every close. Clicking the site text
''' opens it through the shell.
''' </summary>
Public Class FOknoOProgramme
    Private Sub FOknoOProgramme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        If Not Me.Owner Is Nothing Then
            ' Centers the form on its owner, for example: owner X=100 and width 800 with form
            ' width 400 give X = 100 + 400 - 200 = 300.
            Me.Location = New Point(Me.Owner.Location.X + Me.Owner.Width / 2 - Me.Width / 2, Me.Owner.Location.Y + Me.Owner.Height / 2 - Me.Height / 2)
        End If
        TXT_Name.Text = NamePrograma
        TXT_Versia.Text = VersionPrograma
        Text_Email.Text = EmailPrograma
        TXT_Site.Text = SaitPrograma
        If LangPrograma = "Rus" Then
            TXT_AboutRUS.Visible = True
        Else
            TXT_AboutRUS.Visible = False
        End If
    End Sub

    Private Sub FOknoOProgramme_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Not Me.Owner Is Nothing Then
            Me.Owner.Enabled = True
        End If
        ' Only closes started by the user are turned into a hide, so closes for other reasons
        ' still go through.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Sender.Hide()
        End If
    End Sub

    Private Sub FOknoOProgramme_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        If Not Me.Owner Is Nothing Then
            Me.Location = New Point(Me.Owner.Location.X + Me.Owner.Width / 2 - Me.Width / 2, Me.Owner.Location.Y + Me.Owner.Height / 2 - Me.Height / 2)
        End If
    End Sub

    Private Sub TXT_Site_Click(sender As Object, e As EventArgs) Handles TXT_Site.Click
        On Error Resume Next
        ' The "open" verb hands the site text to its default handler, and any error here is
        ' ignored by On Error Resume Next.
        ShellExecute(Me.Handle.ToInt32, "open", TXT_Site.Text, "", "", SW_SHOW)

    End Sub

End Class
