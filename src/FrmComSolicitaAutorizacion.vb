''' <summary>
''' Records an authorization request for a movement and emails the chosen supervisor an HTML message
''' with approve and reject links. On load, the supervisor list is filtered by a permission key
''' built from the type and document fields, with a "_BAJA" suffix when EmpleadosBaja is not empty.
''' In that case ConfiguraMotivoEmpleadosBaja also adds a panel asking for a reason. cmdSend_Click
''' checks the recipient and any required reason, inserts the request, copies the returned id into
''' txtId_Autorizacion and only then calls Mail, because cuerpoCorreoHTML places that id in both
''' link tokens. A caller must set EmpleadosBaja before the form loads, and closing the form empties
''' it.
''' </summary>
Public Class FrmComSolicitaAutorizacion

    Dim Asunto As String
    Public EmpleadosBaja As String = ""
    Private pnlMotivoBaja As Panel
    Private txtMotivoBaja As TextBox

    Private Sub cmdSend_Click(sender As System.Object, e As System.EventArgs) Handles cmdSend.Click
        ' Any runtime error jumps to L0, which reports it and closes the form. A failure after the
        ' insert has succeeded, for example during Mail, therefore also ends the form.
        On Error GoTo L0
        ' Example: type "autorizar", document "orden" and movement "125" give "SOLICITUD DE
        ' AUTORIZAR DE ORDEN 125". Mail later cuts this subject to 70 characters.
        Asunto = "SOLICITUD DE " & UCase(txtTipoAutorizacion.Text) & " DE " & UCase(txtDocumento.Text) & " " & txtMovimiento.Text
        ' A selected value of zero or below counts as no valid recipient, and nothing is inserted.
        If cmbCorreoPara.SelectedValue <= 0 Then
            MsgBox("Debes Seleccionar Correctamente a La Persona A Quien Se le Enviara La Solictud", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Seleccionar Supervisor de Autorizacion)")
            Exit Sub
        End If

        If EmpleadosBaja.Trim.Length > 0 Then
            ' txtMotivoBaja is Nothing only when the panel was never built; that case also counts
            ' as a missing reason and blocks the send.
            If txtMotivoBaja Is Nothing OrElse txtMotivoBaja.Text.Trim.Length = 0 Then
                MsgBox("El movimiento incluye gastos a empleado(s) dados de BAJA :" & Chr(13) & EmpleadosBaja & Chr(13) & Chr(13) & "Debes capturar el motivo por el cual se registra este gasto para que el autorizador pueda evaluarlo", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Motivo obligatorio (Empleados de Baja)")
                ' The null-conditional call skips Focus when the reason box was never created.
                txtMotivoBaja?.Focus()
                Exit Sub
            End If
        End If

        Dim MensajeAutorizacion As String = txtMensaje.Text
        If EmpleadosBaja.Trim.Length > 0 Then
            ' Example: list "PEREZ JUAN", reason "viaje" and message "ok" give "GASTO A
            ' EMPLEADO(S) DE BAJA [PEREZ JUAN] MOTIVO: viaje | ok". When the trimmed message is
            ' blank, the " | " part is left out.
            MensajeAutorizacion = "GASTO A EMPLEADO(S) DE BAJA [" & EmpleadosBaja.Trim & "] MOTIVO: " & txtMotivoBaja.Text.Trim & IIf(Trim(txtMensaje.Text).Length > 0, " | " & txtMensaje.Text, "")
        End If

        Dim vDatos(4) As String
        ' Element 0 of the result is a status where 0 means success, and element 2 holds the new
        ' authorization id.
        vDatos = COM_SP_InsertaHistorialAutorizaciones(txtMovimiento.Text, txtTabla.Text, MensajeAutorizacion, txtTipoAutorizacion.Text, cbo_Solicita.SelectedValue, cmbCorreoPara.SelectedValue, Trim(txtDeptoAutoriza.Text))
        If Val(vDatos(0)) = 0 Then
            MsgBox("La Solicitud de Autorizacion  se ha registrado Correctamente", MsgBoxStyle.Information, "Solicitud de Autorizacion")
            ' This must happen before Mail, because cuerpoCorreoHTML reads this id into both
            ' tokens.
            txtId_Autorizacion.Text = vDatos(2)
            Mail()

            ' This restores the cursor that Mail switched to WaitCursor.
            Me.Cursor = Cursors.Default
            Me.Close()
        Else
            MsgBox("La Solicitud no pudo enviarse Correctamente, verifique informacion e intente nuevamente ", MsgBoxStyle.Information, "Solicitud de Autorizacion")
        End If

        Exit Sub
L0:     MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error " & Err.Number)
        Me.Close()
    End Sub

    Public Sub Mail()
        On Error GoTo L0
        ' Uses the subject built in cmdSend_Click, and "Autorización" when none was built.
        If Trim(Asunto) = "" Then Asunto = "Autorización"
        Dim BodyCorreo As String
        Dim RutaServidor As String = GlbRUTA_LINK_AUT_ORDENCOMPRA
        ' An empty route only produces a warning; the body is still built, and each link then
        ' begins with "/".
        If RutaServidor.Trim.Length <= 0 Then
            MsgBox("La ruta para Autorizacion por Web no esta establecida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "RutaServidorweb Autorizaciones Taller")
        End If
        BodyCorreo = cuerpoCorreoHTML(RutaServidor)
        ' Mid from position 1 with length 70 keeps at most the first 70 characters, and the result
        ' is trimmed afterwards.
        Asunto = Trim(Mid(Asunto, 1, 70))
        Dim MyMail As Mensaje
        MyMail = New Mensaje
        MyMail.eAsunto = Asunto
        MyMail.eCuerpo = BodyCorreo
        MyMail.eReelevancia = Prioridad.Normal
        ' The sender is the logged-in user's address, and the recipient is the selected
        ' supervisor's address.
        MyMail.eDE = TraerCorreo(Glb_Id_Usuario)
        MyMail.ePara = TraerCorreo(cmbCorreoPara.SelectedValue)

        Me.Cursor = Cursors.WaitCursor
        ' Plain And evaluates both sides, so the CorreoEnviado flag is read after EnviarCorreo
        ' returns. The success messages need both to be true.
        If EnviarCorreo(MyMail, "") And CorreoEnviado Then
            MsgBox("El Mail Se Envio Correctamente a : " & cmbCorreoPara.Text, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Correo Enviado")
            MsgBox("Autorizacion Enviada Correctamente")
            Me.Close()
        End If

        Exit Sub
L0:     MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error " & Err.Number)
    End Sub


    Private Sub FrmEnviaSolicitudPedidoTallervb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Everything here depends on the caller having filled the text fields and EmpleadosBaja
        ' before the form is shown.
        CargaNombreUsuario(cbo_Solicita, True)
        If EmpleadosBaja.Trim.Length > 0 Then
            ' Example: type "Autorizar" and document "Orden" give the key "Autorizar_Orden_BAJA".
            ' The parts are trimmed but their case is kept.
            CargaSupervisoresconPermiso(cmbCorreoPara, Trim(txtTipoAutorizacion.Text) & "_" & Trim(txtDocumento.Text) & "_BAJA")
        Else
            CargaSupervisoresconPermiso(cmbCorreoPara, Trim(txtTipoAutorizacion.Text) & "_" & Trim(txtDocumento.Text))
        End If

        ConfiguraMotivoEmpleadosBaja()
        txtMensaje.Focus()
        ' The requester defaults to the current user only after the combo has been loaded.
        Me.cbo_Solicita.SelectedValue = Glb_Id_Usuario

    End Sub

    Private Sub ConfiguraMotivoEmpleadosBaja()
        ' The panel is built only when employees are listed, and only once, because a second call
        ' finds pnlMotivoBaja already set.
        If EmpleadosBaja.Trim.Length = 0 OrElse pnlMotivoBaja IsNot Nothing Then Exit Sub

        ' The font height serves as the row unit and the gap is half a row; with a 13-pixel font,
        ' integer division gives a 6-pixel gap.
        Dim alturaFila As Integer = Me.Font.Height
        Dim espacio As Integer = alturaFila \ 2

        pnlMotivoBaja = New Panel
        pnlMotivoBaja.BackColor = Color.MistyRose
        pnlMotivoBaja.BorderStyle = BorderStyle.FixedSingle
        pnlMotivoBaja.Location = New Point(cmbCorreoPara.Left, cmbCorreoPara.Bottom + espacio)
        pnlMotivoBaja.Width = cmbCorreoPara.Width

        ' The usable width leaves one gap on each side inside the panel.
        Dim anchoUtil As Integer = pnlMotivoBaja.ClientSize.Width - espacio * 2

        ' Leyenda de advertencia
        Dim lblLeyenda As New Label
        lblLeyenda.AutoSize = False
        lblLeyenda.Font = New Font(Me.Font, FontStyle.Bold)
        lblLeyenda.ForeColor = Color.Maroon
        lblLeyenda.BackColor = Color.Transparent
        lblLeyenda.Location = New Point(espacio, espacio)
        lblLeyenda.Size = New Size(anchoUtil, alturaFila + 4)
        lblLeyenda.Text = "Gasto a Empleado(s) dados de BAJA - Motivo obligatorio:"

        ' Cuadro de nombres de empleados
        Dim txtNombres As New TextBox
        txtNombres.Multiline = True
        txtNombres.ReadOnly = True
        txtNombres.TabStop = False
        txtNombres.BorderStyle = BorderStyle.None
        txtNombres.Font = New Font(Me.Font, FontStyle.Regular)
        txtNombres.ForeColor = Color.Black
        txtNombres.BackColor = Color.MistyRose
        ' Names are expected to be separated by "; ", and each one is shown on its own line.
        txtNombres.Text = EmpleadosBaja.Replace("; ", Environment.NewLine)

        ' This measures the wrapped height of the names at the usable width, with no height limit.
        Dim alturaNombres As Integer = TextRenderer.MeasureText(txtNombres.Text, txtNombres.Font, New Size(anchoUtil, Integer.MaxValue), TextFormatFlags.WordBreak).Height
        ' The box is capped at six rows. Example: with 13-pixel rows the cap is 78, so a measured
        ' 100 gives 104, which is above 78 and turns on the vertical scrollbar.
        Dim alturaNombresFinal As Integer = Math.Min(alturaNombres + 4, alturaFila * 6)
        If (alturaNombres + 4) > alturaNombresFinal Then txtNombres.ScrollBars = ScrollBars.Vertical

        txtNombres.Location = New Point(espacio, lblLeyenda.Bottom + 2)
        txtNombres.Size = New Size(anchoUtil, alturaNombresFinal)

        ' Cuadro de texto para el motivo
        txtMotivoBaja = New TextBox
        txtMotivoBaja.Multiline = True
        ' The reason is limited to 500 characters, and the message cmdSend_Click sends includes it
        ' in full.
        txtMotivoBaja.MaxLength = 500
        txtMotivoBaja.BackColor = Color.White
        txtMotivoBaja.ForeColor = Color.Black
        txtMotivoBaja.Font = New Font(Me.Font, FontStyle.Regular)
        txtMotivoBaja.Location = New Point(espacio, txtNombres.Bottom + espacio)
        txtMotivoBaja.Size = New Size(anchoUtil, alturaFila * 3 + 8)

        pnlMotivoBaja.Controls.Add(lblLeyenda)
        pnlMotivoBaja.Controls.Add(txtNombres)
        pnlMotivoBaja.Controls.Add(txtMotivoBaja)
        ' The panel ends one gap plus 2 pixels below the reason box, which leaves room for the
        ' single border.
        pnlMotivoBaja.Height = txtMotivoBaja.Bottom + espacio + 2

        Me.Controls.Add(pnlMotivoBaja)
        ' BringToFront lets the panel sit over any controls placed below the recipient combo.
        pnlMotivoBaja.BringToFront()

        ' Ajustar la altura del formulario si el panel queda por debajo del boton de envio
        Dim extraox As Integer = pnlMotivoBaja.Bottom + espacio - cmdSend.Top
        If extraox > 0 Then
            cmdSend.Top += extraox
            CmdSalir.Top += extraox
            Me.Height += extraox
        End If
    End Sub

    Private Sub FrmComSolicitaAutorizacion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Reubicar el formulario si el reajuste de alturas lo deja fuera del area visible
        If pnlMotivoBaja IsNot Nothing Then
            ' Shown runs after the height adjustment. The working area excludes the taskbar, and
            ' Math.Max keeps the form's top edge inside the area even if the form is taller than
            ' it.
            Dim wa As Rectangle = Screen.FromControl(Me).WorkingArea
            If Me.Bottom > wa.Bottom Then Me.Top = Math.Max(wa.Top, wa.Bottom - Me.Height)
        End If
    End Sub

    Private Sub FrmComSolicitaAutorizacion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The list is cleared on close, so the send checks and the "_BAJA" key see an empty list
        ' unless a caller sets it again.
        EmpleadosBaja = ""
    End Sub

    Private Sub CmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    Private Function cuerpoCorreoHTML(ByVal RutaServidor As String) As String
        Dim LinkAprobar As String = ""
        Dim LinkRechazar As String = ""

        Dim LlaveToken As String = ""
        Dim Link As String = ""
        Dim BackColorActivo As String = Glb_BackColorActivoAuthMail
        Dim BackColorInactivo As String = Glb_BackColorInactivoAuthMail
        ' Only "AUTORIZAR" and "CANCELAR" set Link; any other type leaves it empty, and the tokens
        ' are generated with that empty value.
        Select Case Trim(UCase(txtTipoAutorizacion.Text))
            Case "AUTORIZAR"
                Link = "AUTORIZAR" & txtDocumento.Text
            Case "CANCELAR"
                Link = "CANCELAR" + "_" + "MOVIMIENTO"
        End Select

        ' Both tokens are tied to the recipient's user name rather than the requester's.
        Dim Usuario As String = PubTraer_Usuario_de_Id(cmbCorreoPara.SelectedValue)

        ' The two tokens differ only in the last argument, "SI" or "NO", and each is appended to
        ' the route as a path segment.
        LlaveToken = VOficina.GenerarToken(Usuario, Link, "COM", Glb_Id_Empresa, Trim(txtId_Autorizacion.Text), "SI")
        LinkAprobar = RutaServidor & "/" & LlaveToken

        LlaveToken = VOficina.GenerarToken(Usuario, Link, "COM", Glb_Id_Empresa, Trim(txtId_Autorizacion.Text), "NO")
        LinkRechazar = RutaServidor & "/" & LlaveToken


        ' Bloque HTML de motivo de empleados dados de baja (opcional).
        Dim seccionBaja As String = ""
        ' The section appears only when the list is set and the reason box exists, and both the
        ' names and the reason are HTML-encoded.
        If EmpleadosBaja.Trim.Length > 0 AndAlso txtMotivoBaja IsNot Nothing Then
            seccionBaja = "                    <div style="" margin-bottom:10px; background-color:RGB(255, 235, 235); border: 1px solid RGB(192, 0, 0); border-radius: 5px; padding: 10px;"">" &
            "                        <span style="" color:RGB(192, 0, 0); font-weight: bold; display: block;"">GASTO A EMPLEADO(S) DADOS DE BAJA:</span>" &
            "                        <span style="" color:RGB(58, 58, 58); display: block;"">" & System.Net.WebUtility.HtmlEncode(Trim(EmpleadosBaja)) & "</span>" &
            "                        <span style="" color:RGB(192, 0, 0); font-weight: bold; display: block; margin-top: 5px;"">MOTIVO:</span>" &
            "                        <span style="" color:RGB(58, 58, 58); display: block;"">" & System.Net.WebUtility.HtmlEncode(Trim(txtMotivoBaja.Text)) & "</span>" &
            "                    </div>"
        End If

        ' FormatNumber turns the total text into a number with two decimals, so "1234.5" becomes
        ' "1,234.50" under a comma-grouping culture. A non-numeric total raises an error that
        ' Mail's handler reports, and then no mail is sent.
        cuerpoCorreoHTML = "<!DOCTYPE html>" &
        "<html lang="" es"">" &
        "    <head>" &
        "        <meta http-equiv="" Content-Type"" content="" text/html; charset=utf-8"">" &
        "            <meta name="" viewport"" content="" width=device-width, initial-scale=1.0"">" &
        "                <title>Correo</title>" &
        "</head>" &
        "    <body style="" width:100%; height: 100%; font-family: Arial, Helvetica, sans - serif; text-transform: uppercase; margin: 0; padding: 0;"" >" &
        "        <div style="" background-color:RGB(255, 255, 255); border-radius: 5px; margin: 20px auto; padding: 20px; border-style: groove; max-width: 600px;"" >" &
        "            <article>" &
        "                <section>" &
        "                    <h1 style="" color:RGB(0, 0, 0); font-size: 24px; margin: 0 0 20px 0;"">" & UCase(txtTipoAutorizacion.Text) & " - " & UCase(txtDocumento.Text) & " - " & txtMovimiento.Text & "</h1>" &
        "                </section>" &
        "                <section>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">SUCURSAL:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">" & Trim(txt_Id_Sucursal.Text) & "</span>" &
        "                    </div>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">SOLICITA:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">" & cbo_Solicita.Text & "</span>" &
        "                    </div>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">CLIENTE:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(txtId_Proveedor.Text & " - " & Trim(TxtProveedor.Text)) & "</span>" &
        "                    </div>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">TOTAL:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">$ " & FormatNumber(txtTotal.Text, 2) & "</span>" &
        "                    </div>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">CONCEPTO:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(Trim(txtConcepto.Text)) & "</span>" &
        "                    </div>" &
        "                    <div style="" margin-bottom:10px;"">" &
        "                        <span style="" color:RGB(0, 0, 0); font-weight: bold;"">MENSAJE:</span>" &
        "                        <span style="" color:RGB(58, 58, 58);"">" & System.Net.WebUtility.HtmlEncode(Trim(txtMensaje.Text)) & "</span>" &
        "                    </div>" &
                            seccionBaja &
        "                    <div style="" margin-top:10px; text-align: center;"">" &
        "                        <a href=""" & LinkAprobar & """>" &
        "                            <button style="" background-color: " & BackColorActivo & "; padding: 10px 20px; border-radius: 5px; border: none; color: white; font-size: 16px; cursor: pointer;"">Aceptar</button>" &
        "                        </a>" &
        "                        <a href=""" & LinkRechazar & """>" &
        "                            <button style="" background-color: " & BackColorInactivo & "; padding: 10px 20px; border-radius: 5px; border: none; color: white; font-size: 16px; cursor: pointer; margin-left: 10px;"">Rechazar</button>" &
        "                        </a>" &
        "                    </div>" &
        "                </section>" &
        "            </article>" &
        "            <footer style="" background-color: " & BackColorInactivo & "; padding: 20px; text-align: center;"" >" &
        "                <span style="" color:white; display: block; font-weight: bold;"">@ " & GLb_NombreEmpresa & ", " & Year(Now()) & "</span>" &
        "                <span style="" color:white; font-size: 12px; text-transform: none; text-decoration: underline;"" > Correo de seguimiento, no contestar.</span>" &
        "            </footer>" &
        "        </div>" &
        "    </body>" &
        "</html>"

    End Function

End Class
