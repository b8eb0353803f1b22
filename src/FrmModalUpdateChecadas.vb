''' <summary>
''' Lets the user correct four clock times for one employee through four DateTimePickers, writing
''' each change back with the UpdateChecadasReloj stored procedure. The caller fills Empleado and
''' the four Hora fields before the form loads. Load copies those fields into the pickers, and each
''' update handler later reads both the edited picker and the unchanged original field. Buttons 1 to
''' 4 send option 2 when the original time's clock part is midnight and option 1 otherwise. Buttons
''' 6 to 9 send option 3 for the same four slots, and button 5 closes without calling. Every call
''' ends the same way: a nonzero status shows the returned message, a non-empty result table shows
''' its first cell and closes the form, and anything else leaves the form open.
''' </summary>
Public Class FrmModalUpdateChecadas

    ''' <summary>
    ''' One helper instance serves every handler. Each button builds a dictionary with the procedure
    ''' name under nameProcedure plus @-prefixed values, passes it to GetConsultaSP, and reads the
    ''' returned tuple as table, status and message.
    ''' </summary>
    Private _consultasGenerales As consultasGlobales = New consultasGlobales()

    Public HoraE As Date
    Public HoraCS As Date
    Public HoraCE As Date
    Public HoraS As Date
    Public Empleado As String

    ''' <summary>
    ''' Runs once as the form loads, so the public fields must already be set. A Date left at its
    ''' default lies before the DateTimePicker minimum, and assigning it to Value throws.
    ''' </summary>
    Private Sub FrmModalUpdateChecadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = HoraE
        DateTimePicker2.Value = HoraCS
        DateTimePicker3.Value = HoraCE
        DateTimePicker4.Value = HoraS
    End Sub

    'update hora entrada
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The option code comes from the original entry time, not the edited one. An HoraE of
        ' 00:00:00 on any date sends opc 2, while 08:15:00 sends opc 1; both branches otherwise
        ' send identical values.
        If Me.HoraE.TimeOfDay = TimeSpan.Zero Then
            Try
                ' Only the picker's time of day goes out as @Hora, so its date part is dropped. A
                ' picker showing 09:30 sends 09:30:00, while @FechaHora keeps the original HoraE.
                ' @iError and @msg go out with starting values of 0 and empty.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                    {"nameProcedure", "UpdateChecadasReloj"},
                                    {"@opc", 2},
                                    {"@Hora", DateTimePicker1.Value.TimeOfDay},
                                    {"@Nombre", Me.Empleado},
                                    {"@FechaHora", Me.HoraE},
                                    {"@iError", 0},
                                    {"@msg", ""}
                                }

                ' Item1 is read as the result table, Item2 as the status compared against zero,
                ' and Item3 as the message shown when that status is nonzero.
                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                ' A nonzero status shows the procedure's message and leaves the form open with the
                ' picker as edited, so the user can adjust and press again.
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    ' Success counts only when a table comes back with at least one row and one
                    ' column, and its first cell becomes the confirmation text. A zero status with
                    ' no table, or an empty one, shows nothing and keeps the form open.
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        ' Closing after the first successful update ends the dialog, so only one
                        ' of the four times is changed per opening.
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                ' Any exception, whether from building the call or from GetConsultaSP, lands here.
                ' The cursor is reset to the default, Err.Description fills the message body and
                ' ex.Message is appended to the title.
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        Else
            Try
                ' Same call as the midnight branch except opc 1, used when HoraE has a nonzero
                ' clock part.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                    {"nameProcedure", "UpdateChecadasReloj"},
                                    {"@opc", 1},
                                    {"@Hora", DateTimePicker1.Value.TimeOfDay},
                                    {"@Nombre", Me.Empleado},
                                    {"@FechaHora", Me.HoraE},
                                    {"@iError", 0},
                                    {"@msg", ""}
                                }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                ' Status handling matches the other branch: an error keeps the form open, and a
                ' non-empty table shows its first cell and closes it.
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        End If

    End Sub

    'update hora comida salida
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Same decision as the entry button, tested on HoraCS and paired with DateTimePicker2. A
        ' HoraCS at exactly midnight sends opc 2, and any other time sends opc 1.
        If Me.HoraCS.TimeOfDay = TimeSpan.Zero Then
            Try
                ' @FechaHora carries the unedited HoraCS, so the call receives both the original
                ' value and the new time from picker 2.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                {"nameProcedure", "UpdateChecadasReloj"},
                                {"@opc", 2},
                                {"@Hora", DateTimePicker2.Value.TimeOfDay},
                                {"@Nombre", Me.Empleado},
                                {"@FechaHora", Me.HoraCS},
                                {"@iError", 0},
                                {"@msg", ""}
                            }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                ' Same exception path as the entry button: reset the cursor, then show
                ' Err.Description with ex.Message in the title.
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        Else
            Try
                ' Nonzero-clock branch for HoraCS, identical to the one above except for opc 1.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                    {"nameProcedure", "UpdateChecadasReloj"},
                                    {"@opc", 1},
                                    {"@Hora", DateTimePicker2.Value.TimeOfDay},
                                    {"@Nombre", Me.Empleado},
                                    {"@FechaHora", Me.HoraCS},
                                    {"@iError", 0},
                                    {"@msg", ""}
                                }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        End If
    End Sub

    'update hora comida entrada
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Same decision again, tested on HoraCE and paired with DateTimePicker3. Midnight sends
        ' opc 2, and any other clock part sends opc 1.
        If Me.HoraCE.TimeOfDay = TimeSpan.Zero Then
            Try
                ' Picker 3's time of day becomes @Hora, and the untouched HoraCE goes as
                ' @FechaHora.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                {"nameProcedure", "UpdateChecadasReloj"},
                                {"@opc", 2},
                                {"@Hora", DateTimePicker3.Value.TimeOfDay},
                                {"@Nombre", Me.Empleado},
                                {"@FechaHora", Me.HoraCE},
                                {"@iError", 0},
                                {"@msg", ""}
                            }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    ' A first cell is shown and the form closed only when the returned table has
                    ' at least one row and one column.
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        Else
            Try
                ' Nonzero-clock branch for HoraCE, sending opc 1 with the same values as the
                ' branch above.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                    {"nameProcedure", "UpdateChecadasReloj"},
                                    {"@opc", 1},
                                    {"@Hora", DateTimePicker3.Value.TimeOfDay},
                                    {"@Nombre", Me.Empleado},
                                    {"@FechaHora", Me.HoraCE},
                                    {"@iError", 0},
                                    {"@msg", ""}
                                }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        End If

    End Sub

    'update hora salida
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Last slot of the four: tested on HoraS and paired with DateTimePicker4, with the same
        ' midnight rule choosing opc 2 or opc 1.
        If Me.HoraS.TimeOfDay = TimeSpan.Zero Then
            Try
                ' Picker 4's time of day becomes @Hora, and the original HoraS becomes @FechaHora.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                {"nameProcedure", "UpdateChecadasReloj"},
                                {"@opc", 2},
                                {"@Hora", DateTimePicker4.Value.TimeOfDay},
                                {"@Nombre", Me.Empleado},
                                {"@FechaHora", Me.HoraS},
                                {"@iError", 0},
                                {"@msg", ""}
                            }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        Else
            Try
                ' Nonzero-clock branch for HoraS, sending opc 1.
                Dim sqlString2 = New Dictionary(Of String, Object) From {
                                    {"nameProcedure", "UpdateChecadasReloj"},
                                    {"@opc", 1},
                                    {"@Hora", DateTimePicker4.Value.TimeOfDay},
                                    {"@Nombre", Me.Empleado},
                                    {"@FechaHora", Me.HoraS},
                                    {"@iError", 0},
                                    {"@msg", ""}
                                }

                Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
                Dim dt2 = resultado2.Item1
                Dim opcErr2 = resultado2.Item2
                Dim msg2 = resultado2.Item3
                ' An error status keeps the form open. Success needs a non-empty table before the
                ' first cell is shown and the form closes.
                If opcErr2 <> 0 Then
                    MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
                Else
                    If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                        MsgBox(dt2.Rows(0).Item(0).ToString)
                        Me.Close()
                        Return
                    End If
                End If
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes without any procedure call, so picker edits not yet sent are discarded.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            Dim sqlString2 = New Dictionary(Of String, Object) From {
                          {"nameProcedure", "UpdateChecadasReloj"},
                          {"@opc", 3},
                          {"@Hora", DateTimePicker1.Value.TimeOfDay},
                          {"@Nombre", Me.Empleado},
                          {"@FechaHora", Me.HoraE},
                          {"@iError", 0},
                          {"@msg", ""}
                      }

            ' The result is read exactly as in the update buttons: table, status and message.
            Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
            Dim dt2 = resultado2.Item1
            Dim opcErr2 = resultado2.Item2
            Dim msg2 = resultado2.Item3
            If opcErr2 <> 0 Then
                MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
            Else
                ' The form closes only after the first cell of a non-empty table has been shown. A
                ' zero status with no rows leaves it open silently.
                If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                    MsgBox(dt2.Rows(0).Item(0).ToString)
                    Me.Close()
                    Return
                End If
            End If
        Catch ex As Exception
            ' Exceptions reset the cursor and report both Err.Description and ex.Message, as in
            ' every handler.
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opc 3 for the HoraCS slot, pairing DateTimePicker2 with the original HoraCS and never
    ''' checking its clock part.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            Dim sqlString2 = New Dictionary(Of String, Object) From {
                          {"nameProcedure", "UpdateChecadasReloj"},
                          {"@opc", 3},
                          {"@Hora", DateTimePicker2.Value.TimeOfDay},
                          {"@Nombre", Me.Empleado},
                          {"@FechaHora", Me.HoraCS},
                          {"@iError", 0},
                          {"@msg", ""}
                      }

            Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
            Dim dt2 = resultado2.Item1
            Dim opcErr2 = resultado2.Item2
            Dim msg2 = resultado2.Item3
            ' A nonzero status shows the returned message and keeps the form open.
            If opcErr2 <> 0 Then
                MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
            Else
                If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                    MsgBox(dt2.Rows(0).Item(0).ToString)
                    Me.Close()
                    Return
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opc 3 for the HoraCE slot, pairing DateTimePicker3 with the original HoraCE.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            Dim sqlString2 = New Dictionary(Of String, Object) From {
                          {"nameProcedure", "UpdateChecadasReloj"},
                          {"@opc", 3},
                          {"@Hora", DateTimePicker3.Value.TimeOfDay},
                          {"@Nombre", Me.Empleado},
                          {"@FechaHora", Me.HoraCE},
                          {"@iError", 0},
                          {"@msg", ""}
                      }

            Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
            Dim dt2 = resultado2.Item1
            Dim opcErr2 = resultado2.Item2
            Dim msg2 = resultado2.Item3
            If opcErr2 <> 0 Then
                MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
            Else
                ' The returned table's first cell is shown and the form closed only when at least
                ' one row and one column exist.
                If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                    MsgBox(dt2.Rows(0).Item(0).ToString)
                    Me.Close()
                    Return
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opc 3 for the HoraS slot, pairing DateTimePicker4 with the original HoraS; like buttons 6 to
    ''' 8, it sends the call regardless of the clock part.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Dim sqlString2 = New Dictionary(Of String, Object) From {
                          {"nameProcedure", "UpdateChecadasReloj"},
                          {"@opc", 3},
                          {"@Hora", DateTimePicker4.Value.TimeOfDay},
                          {"@Nombre", Me.Empleado},
                          {"@FechaHora", Me.HoraS},
                          {"@iError", 0},
                          {"@msg", ""}
                      }

            Dim resultado2 = Me._consultasGenerales.GetConsultaSP(sqlString2)
            Dim dt2 = resultado2.Item1
            Dim opcErr2 = resultado2.Item2
            Dim msg2 = resultado2.Item3
            ' Error and success handling follow the same three outcomes as every other call in
            ' this form.
            If opcErr2 <> 0 Then
                MsgBox("Error: " & msg2, MsgBoxStyle.Critical)
            Else
                If dt2 IsNot Nothing AndAlso dt2.Rows.Count > 0 AndAlso dt2.Columns.Count > 0 Then
                    MsgBox(dt2.Rows(0).Item(0).ToString)
                    Me.Close()
                    Return
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error ( cambiarHora )" & ex.Message)
        End Try
    End Sub
End Class
