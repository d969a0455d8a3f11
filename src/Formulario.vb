Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Formulario
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only components added to this container are released when it is disposed. Controls placed on
    ''' the form are disposed through the form's Controls collection instead.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox_Inund_fis_max As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_fis_max As System.Windows.Forms.HScrollBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_hum_max As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_hum_max As System.Windows.Forms.HScrollBar

End Class
