''' <summary>
''' Shows the license agreement: it centres itself on the primary screen, loads an RTF file into a
''' rich text box, and closes with an OK or Cancel result.
''' </summary>
Public Class Dialog1
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centring uses the full screen bounds rather than the working area.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        ' The relative file name resolves against the current working directory.
        RichTextBox1.LoadFile("ACUERDO DE LICENCIA.rtf")
    End Sub
End Class
