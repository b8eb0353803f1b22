Public Class FrmAsistenciasComentartios

    Private _consultasGenerales As New consultasGlobales
    ''' <summary>
    ''' Empleado and Fecha must be set before Load runs, because both procedure calls read them;
    ''' only Fecha's date part is ever sent.
    ''' </summary>
    Public Empleado As String
    Public Fecha As DateTime

    Private Sub FrmAsistenciasComentartios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Txt_Empleado.Text = Empleado
        Txt_Fecha.Text = Fecha.Date

        TraerComentario()
    End Sub


    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Me.Close()
    End Sub

    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        Try
            Dim parameters As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
            {"nameProcedure", "rh.comentario_asistencia"},
            {"@Fecha", Fecha.Date},
            {"@Empleado", Empleado},
            {"@Comentario", Txt_Comentarios.Text.Trim()},
            {"@Permiso", IIf(chk_Permiso.Checked, 1, 0)},
            {"@opcion", 1},
            {"@iError", 0},
            {"@msg", ""}
            }

            ' The tuple holds the result table, the procedure's error code and its message; a
            ' nonzero code means the procedure reported failure.
            Dim result As (DataTable, Integer, String) = _consultasGenerales.GetConsultaSP(parameters)
            Dim resultsDataTable As DataTable = result.Item1
            Dim iError As Integer = result.Item2
            Dim msg As String = result.Item3

            If iError <> 0 Then
                MsgBox("Error: " & msg, vbCritical)
                Exit Sub
            End If

            ' The form closes only when at least one row comes back; an empty result leaves it
            ' open with no message.
            If resultsDataTable IsNot Nothing AndAlso resultsDataTable.Rows.Count > 0 _
                    AndAlso resultsDataTable.Columns.Count > 0 Then
                MsgBox(resultsDataTable.Rows(0).Item(0).ToString, vbOKOnly)
                Me.Close()
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, vbCritical, "Error ( agregar comentario )" & ex.Message)
        End Try
    End Sub

    Private Sub TraerComentario()
        Try
            ' The text box and checkbox are still unfilled here, so @Comentario and @Permiso carry
            ' their initial values; only @opcion differs from the save call.
            Dim parameters As Dictionary(Of String, Object) = New Dictionary(Of String, Object) From {
            {"nameProcedure", "rh.comentario_asistencia"},
            {"@Fecha", Fecha.Date},
            {"@Empleado", Empleado},
            {"@Comentario", Txt_Comentarios.Text.Trim()},
            {"@Permiso", IIf(chk_Permiso.Checked, 1, 0)},
            {"@opcion", 2},
            {"@iError", 0},
            {"@msg", ""}
            }

            Dim result As (DataTable, Integer, String) = _consultasGenerales.GetConsultaSP(parameters)
            Dim resultsDataTable As DataTable = result.Item1
            Dim iError As Integer = result.Item2
            Dim msg As String = result.Item3

            If iError <> 0 Then
                MsgBox("Error: " & msg, vbCritical)
                Exit Sub
            End If

            If resultsDataTable IsNot Nothing AndAlso resultsDataTable.Rows.Count > 0 _
                    AndAlso resultsDataTable.Columns.Count > 0 Then
                Dim Comentario As String = resultsDataTable.Rows(0).Item(0).ToString
                ' The second column goes through its string form to Integer, so a non-numeric
                ' value throws and is caught below; 1 checks the box, and any other number clears
                ' it.
                Dim Permiso As Integer = resultsDataTable.Rows(0).Item(1).ToString

                Txt_Comentarios.Text = Comentario
                If Permiso = 1 Then
                    chk_Permiso.Checked = True
                Else
                    chk_Permiso.Checked = False
                End If

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, vbCritical, "Error ( agregar comentario )" & ex.Message)
        End Try
    End Sub
End Class
