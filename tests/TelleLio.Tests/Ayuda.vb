Imports System.Reflection
Imports TelleLio

''' <summary>
''' Drives Formulario the way a user does: it starts the form from the program's folder, raises
''' the controls' events through their protected On* methods and answers modal dialogs.
''' </summary>
Public Module Ayuda

    Public ReadOnly CarpetaPrograma As String = Path.GetDirectoryName(GetType(Formulario).Assembly.Location)

    Public Function AbreFormulario() As Formulario
        Directory.SetCurrentDirectory(CarpetaPrograma)
        Dim f As New Formulario
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function CurvaDe(ByVal f As Formulario) As CurvaVul
        Return GetType(Formulario).GetField("curva", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Public Sub Invoca(ByVal control As Object, ByVal metodo As String, ByVal e As Object)
        control.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public, Nothing, New Type() {e.GetType}, Nothing).Invoke(control, New Object() {e})
    End Sub

    ''' <summary>Types text into a box and presses Enter in it.</summary>
    Public Sub Escribe(ByVal caja As Control, ByVal texto As String)
        caja.Text = texto
        Invoca(caja, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Moves a scroll bar to a new position as a drag does.</summary>
    Public Sub Desplaza(ByVal barra As ScrollBar, ByVal valor As Integer)
        Invoca(barra, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbTrack, barra.Value, valor))
        barra.Value = valor
    End Sub

    Public Sub Pulsa(ByVal control As Object)
        Invoca(control, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs accion, answering the modal form that it opens with responde; returns what the form
    ''' held when it was answered.
    ''' </summary>
    Public Function ConDialogo(ByVal accion As Action, ByVal responde As Func(Of Form, String)) As String
        Dim visto As String = Nothing
        Dim principal As Form = Application.OpenForms(0)
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   For Each abierto As Form In Application.OpenForms
                                       If abierto.Modal AndAlso abierto IsNot principal Then
                                           reloj.Stop()
                                           visto = responde(abierto)
                                           Return
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        accion()
        reloj.Stop()
        Return visto
    End Function

    ''' <summary>Chooses a hazard and a system of the database as the combos do.</summary>
    Public Sub EligeCurva(ByVal f As Formulario, ByVal amenaza As Integer, ByVal sistema As String, Optional ByVal nivel As Integer = 0)
        f.ComboAmenaza.SelectedIndex = amenaza
        f.ComboCurvas2.SelectedItem = sistema
        If amenaza = 0 Then f.ComboCodeLevel.SelectedIndex = nivel
    End Sub

    Public Function CarpetaTemporal() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "tellelio_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(carpeta)
        Return carpeta
    End Function

    ''' <summary>Guardar, answering the save dialog with the path to write.</summary>
    Public Sub Guarda(ByVal f As Formulario, ByVal ruta As String)
        ConDialogo(Sub() f.ToolStripButton_guardar.PerformClick(),
                   Function(d)
                       For Each c As Control In d.Controls
                           If TypeOf c Is ComboBox AndAlso c.Text = f.SaveFileDialog1.FileName Then c.Text = ruta
                       Next
                       d.AcceptButton.PerformClick()
                       Return d.Text
                   End Function)
    End Sub

    ''' <summary>Abrir, then the folder typed with Enter and a click on the file.</summary>
    Public Sub Abre(ByVal f As Formulario, ByVal carpeta As String, ByVal archivo As String)
        If Not f.ToolStripButton_abrir.Checked Then f.ToolStripButton_abrir.PerformClick()
        Escribe(f.TextBoxDir, carpeta)
        f.ListBox7.SelectedItem = archivo
        Pulsa(f.ListBox7)
    End Sub

End Module
