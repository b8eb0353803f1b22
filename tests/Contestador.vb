Imports System.Reflection

''' <summary>
''' Contesta las ventanas modales (ShowDialog, MsgBox) que el programa abre durante una prueba:
''' un Timer de WinForms revisa Application.OpenForms desde el ciclo modal del mismo hilo y, a cada
''' forma nueva cuyo nombre de tipo o titulo coincide, le aplica la respuesta registrada. Guarda el
''' texto de cada MsgBox visto, para que la prueba lo revise.
''' </summary>
Public Class Contestador
    Implements IDisposable

    Private WithEvents Reloj As New Timer With {.Interval = 100}
    Private ReadOnly Respuestas As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly Vistas As New HashSet(Of Form)
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>Ventanas modales que ninguna respuesta contesto en 5 s: se cierran y la prueba falla.</summary>
    Public ReadOnly SinRespuesta As New List(Of String)
    Private ReadOnly Desde As New Dictionary(Of Form, Date)

    Public Sub New()
        Reloj.Start()
    End Sub

    ''' <summary>Cuando se abra una forma cuyo tipo o titulo contenga "clave", se le aplica "respuesta".</summary>
    Public Function Al(clave As String, respuesta As Action(Of Form)) As Contestador
        Respuestas.Add(New KeyValuePair(Of String, Action(Of Form))(clave, respuesta))
        Return Me
    End Function

    ''' <summary>Cierra un MsgBox cuyo texto o titulo contenga "clave" con el resultado dado.</summary>
    Public Function MsgBox(clave As String, resultado As DialogResult) As Contestador
        Return Al(clave, Sub(f) f.DialogResult = resultado)
    End Function

    ''' <summary>Un control privado de una forma (los WithEvents del diseñador son propiedades).</summary>
    Public Shared Function Control(Of T)(f As Object, nombre As String) As T
        Return DirectCast(f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(f), T)
    End Function

    ''' <summary>Todos los controles de una forma, hijos despues de su padre.</summary>
    Public Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Todos(h)))
    End Function

    ''' <summary>Contesta el dialogo de archivo de Mono (DialogForm): escribe la ruta en su caja de nombre y pulsa su boton (Save, Open).</summary>
    Public Shared Sub Archivo(dialogo As Form, ruta As String, boton As String)
        Todos(dialogo).OfType(Of ComboBox).First(Function(cb) cb.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
        Todos(dialogo).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = boton).PerformClick()
    End Sub

    Public Shared Function TextoDe(f As Form) As String
        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return f.Text & " | " & If(campo Is Nothing, "", CStr(campo.GetValue(f)))
    End Function

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Vistas.Contains(f) OrElse Not f.Visible Then Continue For
            Dim esMensaje = f.GetType().Name = "MessageBoxForm"
            Dim texto = If(esMensaje, TextoDe(f), f.GetType().Name & " | " & f.Text)
            For Each r In Respuestas
                If texto.IndexOf(r.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Vistas.Add(f)
                    If esMensaje Then Mensajes.Add(texto)
                    ' Fuera del Tick: la respuesta puede abrir otra ventana modal que este mismo reloj contesta
                    Dim respuesta = r.Value
                    f.BeginInvoke(Sub() respuesta.Invoke(f))
                    Exit For
                End If
            Next
            If Vistas.Contains(f) OrElse Not f.Modal Then Continue For
            If Not Desde.ContainsKey(f) Then Desde(f) = Date.Now
            If (Date.Now - Desde(f)).TotalSeconds >= 5 Then
                Vistas.Add(f)
                SinRespuesta.Add(texto)
                f.BeginInvoke(Sub() f.DialogResult = DialogResult.Cancel)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Stop()
        Reloj.Dispose()
        If SinRespuesta.Count > 0 Then Throw New Xunit.Sdk.XunitException("Ventanas modales sin respuesta: " & String.Join(" / ", SinRespuesta))
    End Sub
End Class
