' Validates and saves an employee record entered on this form. The entered fields are packed into
' a fixed 44-slot string array and sent to NOM_SP_ABC_Nom_Empleados with an operation code chosen
' from AccionEmpleados. The employee stored-procedure wrappers return an array whose slot 0 is a
' status, where 0 means success, and whose slot 1 is a message for the user. After a save or a
' cancel, Regresar clears the form, returns to the query tab and reloads the grid. Grid clicks
' open related dialogs or toggle company assignment and mandatory attendance, and other handlers
' load Crystal reports into a viewer through the shared glb_objeto_reporte, fill state and city
' from a postal code, and show and upload a profile picture.
Imports System.Data.SqlClient
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    Private Sub CmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles CmdAceptar.Click

        ' Because And does not short-circuit, ExisteNSS is called in every mode, but it only
        ' blocks the save when creating (AccionEmpleados = 1) and the NSS already has one or more
        ' matches.
        If AccionEmpleados = 1 And Erp_funciones_variables_globales.ExisteNSS(Trim(TxtIMSS.Text)) >= 1 Then
            MsgBox("El NSS de Empleado Ingresado ya se Encuentra Registrado, Verifica la informacion", _
                       MsgBoxStyle.Critical, "Codigo Empleado Existente") : Exit Sub
        End If

        ' The checks run in a fixed order, and the first failing one shows its message and exits,
        ' so the user sees one problem at a time. Trim makes a field with only spaces count as
        ' empty.
        If Len(Trim(txtNombre.Text)) <= 0 Then
            MsgBox("El Nombre del Empleado es Obligatorio, Verifica ", _
                       MsgBoxStyle.Critical, "Falta Nombre Empleado") : Exit Sub
        End If

        If Len(Trim(txtAPP.Text)) <= 0 Then
            MsgBox("El Apellido Paterno es obligatorio, Verifica ", _
                         MsgBoxStyle.Critical, "Falta Apellido Paterno ") : Exit Sub
        End If

        If Len(Trim(txtAPM.Text)) <= 0 Then
            MsgBox("El Apellido Materno es obligatorio, Verifica ", _
                         MsgBoxStyle.Critical, "Falta Apellido Materno ") : Exit Sub
        End If

        If Len(Trim(CboDepartamento.Text)) <= 0 Then
            MsgBox("El Campo Departamento es obligatorio, verifica el departamento", MsgBoxStyle.Critical, "Departamento no valido") : Exit Sub
        End If

        If Len(Trim(TxtRFC.Text)) <= 0 Then
            MsgBox("El Campo RFC es obligatorio, verifica la informacion", MsgBoxStyle.Critical, "RFC no valido") : Exit Sub
        End If

        If Len(Trim(TxtCurp.Text)) <= 0 Then
            MsgBox("El Campo Curp es obligatorio, verifica la informacion", MsgBoxStyle.Critical, "Curp no valido") : Exit Sub
        End If

        ' comprueba que registro de licencia sea válido
        '-----------------------------------------------------------------------
        If UCase(Trim(cboTieneLicencia.Text)) = "SI" AndAlso Len(Trim(txtLicencia.Text)) <= 0 Then
            MsgBox("El campo Licencia no puede ir vacio.", MsgBoxStyle.Critical, "Licencia No Valida")
            Exit Sub
        End If

        If Len(Trim(CmbDeptoGasto.Text)) <= 0 Then
            MsgBox("Seleccione el departamento Para el Gasto.", MsgBoxStyle.Critical, "Depto Gasto  No Valido")
            Exit Sub
        End If

        If Len(Trim(CboPuesto.Text)) <= 0 Then
            MsgBox("Seleccione el Puesto del Empleado.", MsgBoxStyle.Critical, "Puesto No Valido") : Exit Sub
        End If

        ' CLABE is optional: an empty value passes, and anything else must be exactly 18
        ' characters after trimming, so 17 digits are rejected. Because this is an ElseIf chain,
        ' the CURP length is checked only after the CLABE passes.
        If Trim(TxtClabe.Text) <> "" AndAlso Len(Trim(TxtClabe.Text)) <> 18 Then
            MsgBox("La cuenta CLABE del empleado que has especificado no" & vbCr & _
                   "cumple con las reglas de validacion de cuenta CLABE" & vbCr & _
                   "la longitud de cuenta CLABE debe ser de 18 caracteres", _
                   MsgBoxStyle.Critical, "Falta el codigo del empleado") : Exit Sub
        ElseIf Trim(TxtCurp.Text) <> "" AndAlso Len(Trim(TxtCurp.Text)) <> 18 Then
            MsgBox("La CURP del empleado que has especificado no cumple" & vbCr & _
                  "con las reglas de validacion de cla CURP" & vbCr & _
                   "la longitud de la CURP debe ser de 18 caracteres", _
                          MsgBoxStyle.Critical, "CURP del empleado es incorrecta") : Exit Sub

        End If

        ' Declaracion de variables
        '------------------------------------------------------------
        Dim Matrizempleado(43) As String
        Dim MatrizRetorno(4) As String
        Dim TxtForma_pago As String

        ' Slots 0 to 43 have fixed meanings that NOM_SP_ABC_Nom_Empleados reads by position, so
        ' moving a value to another slot changes what is stored. Numbers and booleans become
        ' strings by implicit conversion. Slot 1 is 0 when creating, and the other modes overwrite
        ' it with the employee id.
        Matrizempleado(0) = Trim(Glb_Id_Empresa)
        Matrizempleado(1) = 0
        Matrizempleado(2) = Trim(txtId_Empleado.Text)
        Matrizempleado(3) = Trim(CboSexo.Text)
        Matrizempleado(4) = Trim(txtNombre.Text)
        Matrizempleado(5) = Trim(txtAPP.Text)
        Matrizempleado(6) = Trim(txtAPM.Text)
        ' The department, expense department, position and country slots take SelectedValue, the
        ' combo's bound value. Sex, type, bank, branch, colony, city and state take the visible
        ' Text instead.
        Matrizempleado(7) = Trim(CboDepartamento.SelectedValue)
        Matrizempleado(8) = Trim(CmbDeptoGasto.SelectedValue)
        Matrizempleado(9) = CboPuesto.SelectedValue
        Matrizempleado(10) = CboTipo.Text
        ' Each date goes through Pub_FechayHora_Str with 0 as its second argument. The leaving
        ' date is sent in every mode, including when a new employee is created.
        Matrizempleado(11) = Pub_FechayHora_Str(DpFechaIngreso.Value, 0)
        Matrizempleado(12) = Pub_FechayHora_Str(dpFechaBaja.Value, 0)
        Matrizempleado(13) = Pub_FechayHora_Str(DpFechaNacimiento.Value, 0)
        Matrizempleado(14) = Convert.ToDouble(NumSalDiarioInt.Value)
        Matrizempleado(15) = Convert.ToDouble(NumSalDiarioNom.Value)
        Matrizempleado(16) = Convert.ToDouble(NumSalDiarioReal.Value)
        Matrizempleado(17) = Trim(CmbBanco.Text)
        Matrizempleado(18) = Trim(TxtCuentaBanco.Text)
        Matrizempleado(19) = Trim(TxtTarjeta.Text)
        Matrizempleado(20) = Trim(TxtClabe.Text)
        Matrizempleado(21) = Trim(CmbSucursal.Text)
        ' Slot 22 is always sent empty.
        Matrizempleado(22) = ""
        Matrizempleado(23) = Trim(TxtIMSS.Text)
        Matrizempleado(24) = Trim(TxtCurp.Text)
        Matrizempleado(25) = Trim(TxtRFC.Text)
        Matrizempleado(26) = Trim(TxtDireccion.Text)
        Matrizempleado(27) = Trim(cmbColonia.Text)
        Matrizempleado(28) = Trim(CmbCiudad.Text)
        Matrizempleado(29) = Trim(CmbEstado.Text)
        Matrizempleado(30) = Trim(cmbPais.SelectedValue)
        Matrizempleado(31) = Trim(TxtCodigoPostal.Text)
        Matrizempleado(32) = Trim(TxtCorreoElectronico.Text)
        Matrizempleado(33) = Trim(TxtTelOficina.Text)
        Matrizempleado(34) = Trim(TxtTelCelular.Text)

        ' The first checked option in this order wins. If no option is checked, the payment method
        ' falls back to "CUENTA", the same value as the account option.
        If OptEfectivo.Checked = True Then
            TxtForma_pago = "EFECTIVO"
        ElseIf OptCuenta.Checked = True Then
            TxtForma_pago = "CUENTA"
        ElseIf optTarjeta.Checked = True Then
            TxtForma_pago = "TARJETA"
        ElseIf optClabe.Checked = True Then
            TxtForma_pago = "CLABE"
        Else
            TxtForma_pago = "CUENTA"
        End If

        Matrizempleado(35) = Trim(TxtForma_pago)


        ' Se archivan los documentos
        '-----------------------------------------------------------------
        Matrizempleado(36) = ChkIFE.Checked
        ' The document check boxes are stored as the strings "True" or "False" through implicit
        ' conversion of Checked.
        Matrizempleado(37) = ChkCURP.Checked
        Matrizempleado(38) = ChkACTA.Checked
        Matrizempleado(39) = ChkComprobante.Checked
        Matrizempleado(40) = ChkOtrosDocumentos.Checked

        ' Se archivan datos de "Licencia de empleado"
        '-----------------------------------------------------------------
        Matrizempleado(41) = Trim(cboTieneLicencia.Text)
        Matrizempleado(42) = Trim(cboTipoLicencia.Text)
        Matrizempleado(43) = Trim(txtLicencia.Text)

        ' Form modes map to operation codes: 1 gives 1 (create), 2 gives 2 (modify), 4 gives 3 and
        ' 5 gives 4 (administrative and operative deactivation). Any other mode skips the save and
        ' goes straight to Regresar. Answering No to a confirmation also falls through to
        ' Regresar, which discards what was typed.
        Select Case AccionEmpleados
            Case 1

                If MsgBox("Deseas registrar al empleado : " & Trim(txtNombre.Text), _
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar el registro del empleado") = MsgBoxResult.Yes Then

                    MatrizRetorno = NOM_SP_ABC_Nom_Empleados(1, Matrizempleado)

                    ' Status 0 shows the message and continues to Regresar. Any other status shows
                    ' the message and exits, which keeps the form and its data on screen so the
                    ' user can correct them.
                    If Val(MatrizRetorno(0)) = 0 Then
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Alta de Empleado")
                    Else
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Alta de Empleado") : Exit Sub
                    End If

                End If

            Case 2

                If MsgBox("Modificar El Empleado : " & Trim(txtNombre.Text), _
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then

                    ' For modify and both deactivations, the untrimmed id text goes into slot 1 as
                    ' well as the trimmed copy already in slot 2.
                    Matrizempleado(1) = txtId_Empleado.Text
                    MatrizRetorno = NOM_SP_ABC_Nom_Empleados(2, Matrizempleado)

                    If Val(MatrizRetorno(0)) = 0 Then
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Modificar Empleado")
                    Else
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Modificar Empleado") : Exit Sub
                    End If

                End If

            ' Modes 4 and 5 send the full data array too, and differ only in the operation code (3
            ' or 4) and the wording of the prompt.
            Case 4
                If MsgBox("Dar de Baja el Empleado : " & Trim(txtNombre.Text) & " administrativamente", _
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    Matrizempleado(1) = txtId_Empleado.Text

                    MatrizRetorno = NOM_SP_ABC_Nom_Empleados(3, Matrizempleado)

                    If Val(MatrizRetorno(0)) = 0 Then
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Baja de Empleado")
                    Else
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Baja Empleado") : Exit Sub
                    End If

                End If

            Case 5
                If MsgBox("Dar de Baja el Empleado : " & Trim(txtNombre.Text) & " operativamente", _
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.Yes Then
                    Matrizempleado(1) = txtId_Empleado.Text

                    MatrizRetorno = NOM_SP_ABC_Nom_Empleados(4, Matrizempleado)

                    If Val(MatrizRetorno(0)) = 0 Then
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Baja de Empleado")
                    Else
                        MsgBox(MatrizRetorno(1), MsgBoxStyle.Information, "Baja Empleado") : Exit Sub
                    End If

                End If

        End Select

        ' Reached after a successful save, after a No answer, or when the mode matches no case.
        Regresar()

    End Sub

    ''' <summary>
    ''' Resets the screen in a fixed order: clear the inputs, show the query tab, enable the action
    ''' buttons, disable the options and the edit controls, set the title, then reload the grid.
    ''' </summary>
    Public Sub Regresar()
        Limpiar_valores()
        SSTab.SelectedTab = TabConsulta
        ActivaAcciones()
        DesActivaOpciones()
        DesActivaControles()

        ' The count is taken before RellenaGrid runs, so it reflects the rows the grid held before
        ' the reload. For example, 11 rows give "(10) LISTA DE EMPLEADOS".
        Me.Text = "(" & Trim(Grid.Rows.Count - 1) & ") LISTA DE EMPLEADOS"

        RellenaGrid()
    End Sub

    Private Sub CmdCancela_Click(sender As System.Object, e As System.EventArgs) Handles CmdCancela.Click

        Select Case AccionEmpleados
            ' The cancel notice appears only for modes 1, 2 and 4 to 7. Regresar runs in every
            ' mode.
            Case 1, 2, 4 To 7 : MsgBox("Accion Cancelada", _
                                      MsgBoxStyle.Exclamation, "Cancelar")
        End Select

        Regresar()

    End Sub

    Private Sub TxtClaveEmpleado_GotFocus(sender As Object, e As System.EventArgs) Handles txtId_Empleado.GotFocus
        pubResalta(txtId_Empleado)
    End Sub

    Private Sub TxtNombre_GotFocus(sender As Object, e As System.EventArgs)
        pubResalta(txtNombre)
    End Sub

    ''' <summary>
    ''' Handles focus on the bank account box and highlights that box.
    ''' </summary>
    Private Sub TxtTarjeta_GotFocus(sender As Object, e As System.EventArgs) Handles TxtCuentaBanco.GotFocus
        pubResalta(TxtCuentaBanco)
    End Sub

    Private Sub BtnReporteAsistencias_Click(sender As System.Object, e As System.EventArgs) Handles BtnReporteAsistencias.Click

        If MsgBox("Deseas generar el reporte de listas de asistencias ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar el reporte de lista de asistencias") = MsgBoxResult.Yes Then

            ' The viewer opens only when GeneraListaAsistencias returns True. The report is then
            ' bound to DtrptListaAsistencias.
            If GeneraListaAsistencias() = False Then Return

            Dim olVisorReportes As New Erp_Visor_Reportes

            ' glb_objeto_reporte and glb_nombre_reporte_crystal are shared, so each report handler
            ' replaces the document and name set by the previous one.
            glb_objeto_reporte = New ReportDocument

            glb_nombre_reporte_crystal = "rptListaAsistencia.rpt"

            olVisorReportes.Text = "Reporte de listado de asistencias"

            ' The path is GlbRutaAccesoReportes, then the application title as a folder, then the
            ' file. With a title App, this gives ...\App\rptListaAsistencia.rpt.
            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)

            glb_objeto_reporte.SetDataSource(DtrptListaAsistencias)

            olVisorReportes.Visor.ReportSource = (glb_objeto_reporte)
            olVisorReportes.WindowState = FormWindowState.Maximized

            ' Show is not modal, so the viewer stays open while the form remains usable.
            olVisorReportes.Show()

        End If
    End Sub

    Private Sub DpFechaIngreso_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DpFechaIngreso.KeyDown
        ' PageDown passes 1 and PageUp passes -1 to Funcion_Incrementa_fecha. The result is
        ' formatted as dd/MM/yyyy and converted back to a date when assigned to Value.
        If e.KeyCode = Keys.PageDown Then DpFechaIngreso.Value = Format(Funcion_Incrementa_fecha(DpFechaIngreso.Value, 1), "dd/MM/yyyy")
        If e.KeyCode = Keys.PageUp Then DpFechaIngreso.Value = Format(Funcion_Incrementa_fecha(DpFechaIngreso.Value, -1), "dd/MM/yyyy")
    End Sub

    Private Sub BtnReporteAguinaldos_Click(sender As System.Object, e As System.EventArgs) Handles BtnReporteAguinaldos.Click

        If MsgBox("Deseas generar el reporte de catalogo de empleados para los aguinaldos ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar reporte de empleados para los aguinaldos") = MsgBoxResult.Yes Then

            ' The viewer opens only when GeneraReporteEmpleados returns True. The report then
            ' takes its rows from DtrptEmpleados.
            If GeneraReporteEmpleados() = False Then Return

            Dim olVisorReportes As New Erp_Visor_Reportes

            glb_nombre_reporte_crystal = "rptEmpleadosAguinaldos.rpt"

            olVisorReportes.Text = "Reporte de catalogo de empleados ( Pre-Aguinaldos )"

            glb_objeto_reporte = New ReportDocument

            glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)

            glb_objeto_reporte.SetDataSource(DtrptEmpleados)

            olVisorReportes.Visor.ReportSource = (glb_objeto_reporte)
            olVisorReportes.WindowState = FormWindowState.Maximized

            olVisorReportes.Show()

        End If
    End Sub

    Private Sub RepNuevoEmpleado_Click(sender As System.Object, e As System.EventArgs) Handles RepNuevoEmpleado.Click

        Dim olVisorReportes As New Erp_Visor_Reportes

        glb_objeto_reporte = New ReportDocument

        glb_nombre_reporte_crystal = "rptIngresosPersonal.rpt"

        olVisorReportes.Text = "Formato para reporte de ingreso de nuevos empleados"

        ' No data source is set here, so the report opens with only what the .rpt file itself
        ' holds.
        glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)

        olVisorReportes.Visor.ReportSource = (glb_objeto_reporte)
        olVisorReportes.WindowState = FormWindowState.Maximized

        olVisorReportes.Show()

    End Sub

    Private Sub Numero_Enter(sender As Object, e As System.EventArgs) Handles NumSalDiarioReal.Enter
        ' The entered control is stored in the shared NombreNumero, and its whole text is selected
        ' so that typing replaces the value.
        NombreNumero = sender
        NombreNumero.Select(0, NombreNumero.Text.Length)
    End Sub

    Private Sub TxtCodigoPostal_LostFocus(sender As Object, e As System.EventArgs) Handles TxtCodigoPostal.LostFocus

        ' The lookup runs only when the postal code has non-blank text, so leaving the box empty
        ' keeps the current state and city.
        If Len(Trim(TxtCodigoPostal.Text)) > 0 Then

            Dim MatrizCPostal(2) As String

            ' GRAL_SP_Cbo_CPostal_Info receives the colony combo, the country text and the code.
            ' Slot 0 of its result becomes the state and slot 1 becomes the city.
            MatrizCPostal = GRAL_SP_Cbo_CPostal_Info(Me.cmbColonia, cmbPais.Text, TxtCodigoPostal.Text)
            CmbEstado.Text = MatrizCPostal(0)
            CmbCiudad.Text = MatrizCPostal(1)

        End If

    End Sub

    Private Sub TxtCodigoPostal_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCodigoPostal.KeyPress
        ' Each keypress in the postal code box is passed to Key_SoloNumeros together with its
        ' event arguments.
        Key_SoloNumeros(e)
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
        ' The employee id, name and both flags are read from the current row before the clicked
        ' column is identified. Each branch then uses these values.
        If Grid.Rows.Count > 0 Then
            Dim idEmpleado As Integer, isAsignado As Boolean, SelEmp As String, Valor As Integer, Valor_Asist As Integer, NombreEmpleado As String, TipoSueldo As String
            Dim MatrizEntradas(2) As String, MatrizSalida(4) As String, indicador As String, Asistencia As Boolean

            idEmpleado = Grid.CurrentRow.Cells("ColEmpleado").Value
            isAsignado = Grid.CurrentRow.Cells("ColAsignado").Value
            NombreEmpleado = Grid.CurrentRow.Cells("ColNombre").Value
            Asistencia = Grid.CurrentRow.Cells("ColAsistencia").Value
            ' The totalConceptos column opens the accounts dialog for the employee, and
            ' Total_Sucursales opens the branch proration dialog. Both dialogs are modal, and the
            ' grid reloads after they close.
            If (e.ColumnIndex.Equals(Grid.Columns.IndexOf(Grid.Columns("totalConceptos")))) Then
                ErpNominas_Carga_Cuentas.SetIdEmpleado(idEmpleado)
                ErpNominas_Carga_Cuentas.ShowDialog()
                RellenaGrid()
            ElseIf (e.ColumnIndex.Equals(Grid.Columns.IndexOf(Grid.Columns("Total_Sucursales")))) Then
                Dim fSuc As New frmSucursalesProrrateo
                fSuc.idEmpelado = idEmpleado
                fSuc.ShowDialog()
                RellenaGrid()

            End If
            ' This check is separate from the If above, and it compares names in upper case.
            ' Clicking ColAsignado on an assigned employee sends 2 (unassign), and on an
            ' unassigned one sends 1 (assign).
            If Grid.Columns(e.ColumnIndex).Name.ToUpper = "COLASIGNADO" Then
                If isAsignado = True Then
                    SelEmp = "Estas Seguro de querer Desasignar el Empleado " & NombreEmpleado & " de la empresa " & Glb_Id_Empresa & "?"
                    Valor = 2
                Else
                    SelEmp = "Estas Seguro de querer Asignar el Empleado " & NombreEmpleado & " de la empresa " & Glb_Id_Empresa & "?"
                    Valor = 1
                End If

                ' The call is made only on Ok. A non-zero status shows the message and skips the
                ' reload. Status 0 reloads the grid so the checkbox shows the stored state.
                If MsgBox(SelEmp, MsgBoxStyle.OkCancel, "Relacion Empresa --> Empleado") = MsgBoxResult.Ok Then
                    MatrizEntradas(0) = idEmpleado
                    MatrizEntradas(1) = Valor

                    MatrizSalida = NOM_SP_Asigna_Emp_Emp(MatrizEntradas)
                    If Val(MatrizSalida(0)) <> 0 Then
                        MsgBox(MatrizSalida(1), MsgBoxStyle.Information, "Error al actualizar registro")
                    Else
                        RellenaGrid()
                    End If

                End If
            ElseIf Grid.Columns(e.ColumnIndex).Name.ToUpper = "COLASISTENCIA" Then
                ' Attendance toggles the same way: if it is currently required, 0 is sent to make
                ' it optional, and otherwise 1 is sent.
                If Asistencia = True Then
                    SelEmp = "No será obligatoria la asistencia para el Empleado " & NombreEmpleado & " de la empresa " & Glb_Id_Empresa & "?"
                    Valor_Asist = 0
                Else
                    SelEmp = "La asistencia será obligatoria para el Empleado " & NombreEmpleado & " de la empresa " & Glb_Id_Empresa & "?"
                    Valor_Asist = 1
                End If

                If MsgBox(SelEmp, MsgBoxStyle.OkCancel, "Checar Asistencia ") = MsgBoxResult.Ok Then
                    MatrizEntradas(0) = idEmpleado
                    MatrizEntradas(1) = Valor_Asist

                    ' The entry array holds the employee id in slot 0 and the new flag in slot 1.
                    ' The result follows the same status and message convention as the other
                    ' calls.
                    MatrizSalida = NOM_SP_Especifica_Asistencia_Emp(MatrizEntradas)

                    If Val(MatrizSalida(0)) <> 0 Then
                        MsgBox(MatrizSalida(1), MsgBoxStyle.Information, "Error al actualizar registro")
                    Else
                        RellenaGrid()
                    End If

                End If
            End If

        End If
    End Sub


    Private Sub TxtCodigoPostal_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtCodigoPostal.TextChanged

    End Sub

    Private Sub btn_img_Click(sender As Object, e As EventArgs) Handles btn_img.Click
        Try
            Dim openFileDialog As New OpenFileDialog()

            ' Establece el directorio inicial y los filtros del cuadro de diálogo
            openFileDialog.InitialDirectory = "c:\\"
            openFileDialog.Filter = "Archivos de imagen (*.jpg; *.jpeg; *.png; *.gif; *.bmp)|*.jpg;*.jpeg;*.png;*.gif;*.bmp|Todos los archivos (*.*)|*.*"
            openFileDialog.FilterIndex = 1
            openFileDialog.RestoreDirectory = True

            ' Muestra el cuadro de diálogo y verifica si el usuario hizo clic en "Abrir"
            If openFileDialog.ShowDialog() = DialogResult.OK Then

                ' The old image is disposed only after the new one is assigned, so the picture box
                ' never holds a disposed image. If FromFile throws, the old image stays and the
                ' Catch shows its message.
                Dim imagenAnterior As Image = pic_Logo.Image
                ' Image.FromFile keeps the file open while the image is alive, so the selected
                ' file stays locked until that image is disposed.
                pic_Logo.Image = Image.FromFile(openFileDialog.FileName)
                If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()

                ' CargaBlobImagen is an Async Sub, so it is not awaited here. Any failure while
                ' reading or uploading the file is reported inside CargaBlobImagen, not in the Catch
                ' below, and the picture is already shown before the upload finishes.
                CargaBlobImagen(openFileDialog.FileName)
            End If
        Catch ex As Exception
            MsgBox("Error al cargar la imagen, puede que este dañada, intente con otra")
        End Try
    End Sub

    Private Sub pic_Logo_Click(sender As Object, e As EventArgs) Handles pic_Logo.Click
        ' The viewer opens only when a picture is loaded. A click on an empty box does nothing.
        If pic_Logo.Image Is Nothing Then
        Else
            Dim visor As New frmVisorImagen(Me.pic_Logo.Image)
            visor.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' The target name is "IMAGE_", the trimmed employee id, "_" and the extension with its dot. Id
    ''' 25 and foto.png give IMAGE_25_.png, so a later upload for the same employee and extension
    ''' uses the same name.
    ''' </summary>
    Private Async Sub CargaBlobImagen(ByVal rutaXMLIMAGE As String)
        Try
        Dim newBlobProfilePerfil As New ABC_Blobs_Perfil

        ' Lee el contenido del archivo en un array de bytes
        Dim fileBytes() As Byte = File.ReadAllBytes(rutaXMLIMAGE)

        Dim nombreArchivoPDF As String = "IMAGE" & "_" & txtId_Empleado.Text.ToString.Trim & "_" & Path.GetExtension(rutaXMLIMAGE)
        Dim full_path As String = "profile/IMAGE/" & nombreArchivoPDF

        ' The bytes are sent with folder "IMAGE" and container "profile". The returned value is
        ' kept in urlsImagePDF only.
        Dim urlsImagePDF = Await newBlobProfilePerfil.UploadFilesAsyncProfile(nombreArchivoPDF, "IMAGE", fileBytes, "profile")
        Catch ex As Exception
            ' An exception from reading the file, building the name or uploading ends here with
            ' one generic message, whatever its cause.
            MsgBox("Error al subir la imagen, intente de nuevo", MsgBoxStyle.Critical, "Imagen")
        End Try

    End Sub

End Class
