' Every form instance creates its own helper objects before InitializeComponent builds its
' controls.
Partial Public Class Formulario

    Dim curva As New CurvaVul
    Dim datos As New BD
    Dim cargaparametros As New CargaParametros
    Dim listado As New listados_DirFiles
    Dim hp As New HelpProvider

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
