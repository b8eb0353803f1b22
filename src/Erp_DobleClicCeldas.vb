'------------------------------------------------------------------------------
' Hueco de Mono (System.Windows.Forms de Mono 6.8): el DataGridView de Mono nunca lanza
' CellContentDoubleClick; el doble clic del usuario solo da CellDoubleClick y CellMouseDoubleClick.
' El arranque instala este filtro solo bajo Mono (en .NET el evento ya se lanza): el grid que recibe
' un doble clic (WM_LBUTTONDBLCLK) queda enganchado, una vez, para que su CellMouseDoubleClick sobre
' una celda lance tambien su CellContentDoubleClick, como en .NET.
'------------------------------------------------------------------------------
Module Erp_DobleClicCeldas

    Public Sub Glb_InstalaDobleClicCeldas()
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Application.AddMessageFilter(New FiltroDobleClic)
    End Sub

    Private Class FiltroDobleClic
        Implements IMessageFilter

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Dim Grid As DataGridView = TryCast(Control.FromHandle(m.HWnd), DataGridView)
            If m.Msg = &H203 AndAlso Grid IsNot Nothing Then
                RemoveHandler Grid.CellMouseDoubleClick, AddressOf LanzaCellContentDoubleClick
                AddHandler Grid.CellMouseDoubleClick, AddressOf LanzaCellContentDoubleClick
            End If
            Return False
        End Function
    End Class

    Private Sub LanzaCellContentDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.RowIndex >= 0 Then CType([Delegate].CreateDelegate(GetType(Action(Of DataGridViewCellEventArgs)), sender, "OnCellContentDoubleClick"), Action(Of DataGridViewCellEventArgs))(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
    End Sub

End Module
