Imports System.Reflection

''' <summary>
''' El doble clic de un usuario en una celda de un grid, por el camino que toma en Mono: el puntero va
''' a la celda y los mensajes de ventana de los dos clics (WM_LBUTTONDOWN, WM_LBUTTONUP,
''' WM_LBUTTONDBLCLK, WM_LBUTTONUP) con las coordenadas de la celda entran a la cola de mensajes de
''' Mono para el grid (XplatUI.PostMessage), que los atiende en Application.DoEvents.
''' </summary>
Public Module Raton

    Public Sub DobleClic(g As DataGridView, columna As String, renglon As Integer)
        Clic(g, columna, renglon, {&H201, &H202, &H203, &H202})
    End Sub

    ''' <summary>Un clic (WM_LBUTTONDOWN, WM_LBUTTONUP) en la celda, por el mismo camino.</summary>
    Public Sub Clic(g As DataGridView, columna As String, renglon As Integer, Optional mensajes() As Integer = Nothing)
        Dim celda = g.GetCellDisplayRectangle(g.Columns(columna).Index, renglon, False)
        Assert.False(celda.IsEmpty, "La celda " & columna & "," & renglon & " no esta a la vista")
        Dim punto As New Point(celda.X + celda.Width \ 2, celda.Y + celda.Height \ 2)
        Cursor.Position = g.PointToScreen(punto)
        Dim xplat = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim tipoMsg = GetType(Control).Assembly.GetType("System.Windows.Forms.Msg")
        Dim post = xplat.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), tipoMsg, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        For Each mensaje In If(mensajes, {&H201, &H202})
            post.Invoke(Nothing, {g.Handle, [Enum].ToObject(tipoMsg, mensaje), New IntPtr(If(mensaje = &H202, 0, 1)), New IntPtr(punto.Y << 16 Or punto.X)})
        Next
        Application.DoEvents()
    End Sub

End Module
