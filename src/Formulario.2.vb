Partial Public Class Formulario
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' These objects are created before InitializeComponent runs.
    ''' </summary>
    Dim curva As New CurvaVul
    Dim datos As New BD
    Dim cargaparametros As New CargaParametros
    Dim listado As New listados_DirFiles
    Dim hp As New HelpProvider

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skip on finalizer calls or when the designer created no components, since managed
        ' objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
