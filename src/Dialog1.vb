''' <summary>
''' ヘルプ > バージョン情報: the program's title (Form1's text) and version, and an OK button that
''' closes the dialog.
''' </summary>
Public Class Dialog1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents OK_Button As New Button

    ''' <summary>
    ''' Builds the whole layout in code; the label's text is filled in only at Load.
    ''' </summary>
    Public Sub New()
        Me.Text = "バージョン情報"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(280, 110)
        Label1.Location = New Point(16, 16)
        Label1.AutoSize = True
        OK_Button.Text = "OK"
        OK_Button.Location = New Point(190, 72)
        ' Setting DialogResult lets a click close the modal dialog without a Click handler, and as
        ' AcceptButton, Enter does the same.
        OK_Button.DialogResult = DialogResult.OK
        Me.AcceptButton = OK_Button
        Me.Controls.Add(Label1)
        Me.Controls.Add(OK_Button)
    End Sub

    Private Sub Dialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Looks up the open form named Form1 when the dialog loads, so the label shows that form's
        ' current caption, a line break, then this assembly's version.
        Label1.Text = Application.OpenForms("Form1").Text & vbCrLf & "Version " & GetType(Dialog1).Assembly.GetName().Version.ToString
    End Sub

End Class
