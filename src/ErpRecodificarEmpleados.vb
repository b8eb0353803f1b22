' Lets a user list a company's employees, filtered by name, status and type, then pick one from
' the grid and move it to a new numeric key across the payroll tables. Rellenagrid fills the grid
' using the query text from EstableceSql. CuentaRegistros repeats the same filter clauses in a
' count query that sizes the progress bar. The recodify button stores the selected row's key in
' CveEmpleado, reloads that employee through TraerDatosEmpleado and switches to the capture tab.
' Accepting validates the new key and runs RecodificaEmpleado, which rewrites eight tables in one
' transaction, while the accept, cancel and recodify handlers toggle between browsing and
' capturing states; all queries share Glb_cnnServer and glb_Id_Empresa.
Option Strict Off
Option Explicit On
Imports System
Imports System.Data.SqlClient
Public Class ErpRecodificarEmpleados
    ''' <summary>
    ''' Sets the grid font and selection colours and centres the department column; any failure is
    ''' shown in a message box and the remaining settings are skipped.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo L0
        Grid.Columns("ColDepto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Grid.DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular)
        Grid.DefaultCellStyle.SelectionBackColor = Color.Khaki
        Grid.DefaultCellStyle.SelectionForeColor = Color.Black
        ' Return keeps the normal path from falling through into the error handler below.
        Return
L0:
        MsgBox(Err.Description, vbInformation)
    End Sub
    ''' <summary>
    ''' Key of the employee picked in the grid; the recodify handler sets it and TraerDatosEmpleado
    ''' reads it.
    ''' </summary>
    Dim CveEmpleado As String

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        Rellenagrid()
    End Sub

    ''' <summary>
    ''' Empties the three capture-tab boxes; called after a successful recodify and on cancel.
    ''' </summary>
    Private Sub Limpiar_valores()
        TxtClave.Text = ""
        TxtNuevaClave.Text = ""
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Counts the rows the grid query would return so Rellenagrid can set the progress bar maximum;
    ''' its WHERE clauses must stay in step with EstableceSql or the bar's range will not match the
    ''' rows read. On any error it shows a message and returns 0.
    ''' </summary>
    Private Function CuentaRegistros() As Integer
        On Error GoTo L0
        Dim Sql As String
        Dim Rs As SqlClient.SqlDataReader
        Dim Registros As Integer = 0
        Sql = ""
        Sql = Sql & " Select Coalesce(Count(*),0)  As registros  "
        Sql = Sql & " From   NomEmpleados ne,   "
        Sql = Sql & " nominas_departamentos nd       "
        Sql = Sql & " Where ne.cve_depto = nd.cve_depto    "
        Sql = Sql & " And   ne.id_empresa = nd.id_empresa "
        Sql = Sql & " And   ne.id_empleado <> 0         "

        ' A filter of one character or more after trimming becomes a substring match, e.g. "ana"
        ' is bound as "%ana%" and matches any name containing it.
        If Len(Trim(TxtFiltro.Text)) >= 1 Then
            Sql = Sql & " And ne.nombre Like @Filtro"
        End If
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.estatus = @Estatus"
        End If
        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.tipo    = @Tipo"
        End If
        Sql = Sql & " And ne.id_empresa = @Empresa"
        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        ' All four parameters are bound whether or not their clause was appended, so the same
        ' binding code works for every filter combination.
        cmd.Parameters.AddWithValue("@Filtro", "%" & Trim(TxtFiltro.Text) & "%")
        cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        cmd.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        cmd.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
        ' With Option Strict Off, the Object returned by ExecuteScalar is converted to Integer on
        ' assignment.
        Registros = cmd.ExecuteScalar
        Return Registros
L0:
        Registros = 0
        MsgBox(Err.Description, vbCritical, "Error ( CuentaRegistros )")
        Return Registros
    End Function

    Private Function EstableceSql() As String
        Dim Sql As String
        Sql = "Select   "
        Sql = Sql & " ne.id_empleado,      "
        Sql = Sql & " ne.nombre,        "
        Sql = Sql & " ne.cve_depto,        "
        Sql = Sql & " ne.id_puesto,        "
        Sql = Sql & " ne.tipo,          "
        Sql = Sql & " nd.descripcion as nombre_departamento,"

        Sql = Sql & " Coalesce((Select descripcion From nominas_Puestos np where np.id_empresa=ne.id_empresa"
        Sql = Sql & " and np.id_puesto=ne.id_puesto),'SIN_PUESTO') puesto,"

        Sql = Sql & " ne.estatus        "
        Sql = Sql & " From  NomEmpleados ne,    "
        Sql = Sql & " nominas_departamentos nd "
        Sql = Sql & " Where ne.cve_depto = nd.cve_depto "
        Sql = Sql & " And ne.id_empresa = nd.id_empresa "
        Sql = Sql & " And ne.id_empleado <> 0 "

        If Len(Trim(TxtFiltro.Text)) >= 1 Then
            Sql = Sql & " And ne.nombre Like @Filtro"
        End If
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.estatus = @Estatus"
        End If
        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.tipo    = @Tipo"
        End If
        Sql = Sql & " And   ne.id_empresa = @Empresa"
        Sql = Sql & " Order By ne.nombre Asc "
        EstableceSql = Sql
    End Function

    ''' <summary>
    ''' Runs the grid query and adds one grid row per record, advancing Barra once per row and
    ''' tinting rows whose status is not ACTIVO pink. After the reader closes it appends a yellow
    ''' row with key 0 and shows the count kept in glb_contador in the form caption. On error it
    ''' restores the cursor and shows a message, and rows added before the error stay in the grid.
    ''' </summary>
    Private Sub Rellenagrid()
        On Error GoTo L0
        Dim sCadenaSql As String = EstableceSql()
        Dim cmd As New SqlClient.SqlCommand(sCadenaSql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@Filtro", "%" & Trim(TxtFiltro.Text) & "%")
        cmd.Parameters.AddWithValue("@Estatus", Trim(CboEstatusConsulta.Text))
        cmd.Parameters.AddWithValue("@Tipo", Trim(CboTipoConsulta.Text))
        cmd.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
        Dim Rs As SqlClient.SqlDataReader = cmd.ExecuteReader
        Dim Int_Reg As Integer
        Me.Cursor = Cursors.WaitCursor

        Grid.Rows.Clear()
        glb_contador = 0
        ' The bar range comes from a separate count with the same filters, e.g. 25 matching
        ' employees give a range of 0 to 25 that the loop fills one step per row.
        Int_Reg = CuentaRegistros()
        Barra.Maximum = Int_Reg
        Barra.Value = 0
        If Rs.HasRows Then
            Do While Rs.Read()
                Grid.Rows.Add(Trim(Rs("id_empleado")), Trim(Rs("nombre")), Trim(Rs("puesto")), Trim(Rs("tipo")), Trim(Rs("cve_Depto")), Trim(Rs("nombre_departamento")), Trim(Rs("estatus")))
                ' Status is compared after trimming, so any status text other than ACTIVO is
                ' highlighted.
                If Trim(Rs("estatus")) <> "ACTIVO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                End If
                glb_contador = glb_contador + 1
                Barra.Value = Barra.Value + 1
            Loop
        End If
        Rs.Close()
        cmd.Dispose()
        ' Forces the bar to full even when fewer rows were read than counted.
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The trailing yellow row with key 0 is added after counting, so it is not included in
        ' glb_contador or the caption.
        Grid.Rows.Add("0", "", "", "", "", "")
        Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow
        Me.Text = (" ( " & glb_contador & " Empleados Encontrados )")
        Exit Sub
L0:
        Me.Cursor = Cursors.Default
        MsgBox(Err.Description, vbCritical, "Error ( RellenaGrid )")
    End Sub

    ''' <summary>
    ''' Formats the grid and preselects the second status entry and the first type entry; Load does
    ''' not call Rellenagrid itself, so the grid fills on Refrescar.
    ''' </summary>
    Private Sub FrmRecodificaEmpleados_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormateaGrid()
        CboEstatusConsulta.SelectedIndex = 1
        CboTipoConsulta.SelectedIndex = 0
    End Sub

    Private Sub FrmRecodificaEmpleados_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next
        ' Keeps the tab control filling the form height above the bottom panel, with 40 pixels
        ' left over; On Error Resume Next ignores any failure during the resize.
        SSTab.Height = Me.Height - Panel_inferior.Height - 40
    End Sub

    ''' <summary>
    ''' Changes the employee key from TxtClave to TxtNuevaClave for the current company, first in
    ''' seven payroll tables and then in NomEmpleados. Every command is enlisted in Trans_Sql, so if
    ''' any update throws, the rollback undoes the earlier ones and the function returns False after
    ''' a message; the transaction is committed and True returned only when all eight succeed. An
    ''' update that matches no rows is not an error.
    ''' </summary>
    Private Function RecodificaEmpleado() As Boolean
        Dim Stp As String
        Dim Com As SqlClient.SqlCommand
        Me.Cursor = Cursors.WaitCursor
        ' Each command run on this connection while the transaction is open must be given
        ' Trans_Sql, as every Update below is.
        Dim Trans_Sql As SqlClient.SqlTransaction = Glb_cnnServer.BeginTransaction
        Try
            Stp = ""
            Stp = Stp & " Update nominas_movimientos "
            Stp = Stp & " Set    id_empleado = @NuevaClave "
            Stp = Stp & " Where  id_empleado = @Clave      "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_percepciones    "
            Stp = Stp & " Set    id_empleado = @NuevaClave   "
            Stp = Stp & " Where  id_empleado = @Clave        "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_deducciones     "
            Stp = Stp & " Set    id_empleado = @NuevaClave   "
            Stp = Stp & " Where  id_empleado = @Clave        "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_horas_extra  "
            Stp = Stp & " Set    id_empleado    = @NuevaClave    "
            Stp = Stp & " Where  id_empleado = @Clave         "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_prestamos  "
            Stp = Stp & " Set    id_empleado  = @NuevaClave     "
            Stp = Stp & " Where  id_empleado = @Clave            "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_pagos_vacaciones                            "
            Stp = Stp & " Set    id_empleado   = @NuevaClave     "
            Stp = Stp & " Where  id_empleado = @Clave            "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            Stp = ""
            Stp = Stp & " Update nominas_checadores_empleados                        "
            Stp = Stp & " Set    id_empleado    = @NuevaClave    "
            Stp = Stp & " Where  id_empleado    = @Clave         "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()

            ' NomEmpleados is updated last, after the movements, perceptions, deductions,
            ' overtime, loans, vacation payments and time-clock rows have been moved to the new
            ' key.
            Stp = ""
            Stp = Stp & " Update NomEmpleados   "
            Stp = Stp & " Set    id_empleado     = @NuevaClave   "
            Stp = Stp & " Where  id_empleado = @Clave         "
            Stp = Stp & " And    id_empresa = @Empresa"
            Com = New SqlClient.SqlCommand(Stp, Glb_cnnServer, Trans_Sql)
            Com.Parameters.AddWithValue("@NuevaClave", Trim(TxtNuevaClave.Text))
            Com.Parameters.AddWithValue("@Clave", Trim(TxtClave.Text))
            Com.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
            Com.ExecuteNonQuery()
            Com.Dispose()

            ' Commit is reached only after all eight updates ran without an exception.
            Trans_Sql.Commit()
            Me.Cursor = Cursors.Default
            Return True
        Catch Ex As Exception
            RecodificaEmpleado = False
            Trans_Sql.Rollback()
            Me.Cursor = Cursors.Default
            MsgBox(Ex.Message, vbCritical, "Error ( Recodifica Empleado ) ")
        End Try
    End Function

    ''' <summary>
    ''' Validates the capture tab before recodifying: an employee must be loaded, the new key must
    ''' be non-empty and numeric, and ExisteValorTabla must find no NomEmpleados row with that key
    ''' for the current company. For example, a new key of 150 that already belongs to an employee
    ''' of this company stops here with a message, and no table is changed.
    ''' </summary>
    Private Sub CmdAceptar_Click(sender As Object, e As EventArgs) Handles CmdAceptar.Click
        If Trim(TxtClave.Text) = "" Then
            MsgBox("No seleccionaste el empleado que deseas recodificar", vbExclamation, "Selecciona el empleado que deseas recodificar")
            Exit Sub
        End If

        If Trim(TxtNuevaClave.Text) = "" Then
            MsgBox("No has indicado la nueva clave para recodifiar el empleado", vbExclamation, "Debes especificar la nueva clave asignada al empleado")
            Exit Sub
        End If

        If Not IsNumeric(TxtNuevaClave.Text) Then
            MsgBox("La clave del empleado debe ser de valor numerico, verifica", vbCritical, "Verifica la nueva clave del empleado")
            TxtNuevaClave.Focus()
            Exit Sub
        End If

        If ExisteValorTabla("NomEmpleados", "id_empleado = " & "'" & Trim(TxtNuevaClave.Text) & "' And id_empresa = " & "'" & Trim(glb_Id_Empresa) & "'", Nothing) >= 1 Then
            MsgBox("La nueva clave ya pertenece a un empleado imposible continuar", vbQuestion, "Clave de empleado existente")
            Exit Sub
        End If

        ' On success the grid row under the current cell gets the new key directly, without a
        ' requery. The form then returns to browsing mode with the filters enabled and the capture
        ' boxes cleared.
        If RecodificaEmpleado() Then
            MsgBox("El empleado : " & Trim(txtNombre.Text) & " se recodifico correctamente", vbInformation, "Proceso de recodificacion terminado correctamente")
            ' Actualizamos en el grid los datos del empleado recodificado
            Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value = Trim(TxtNuevaClave.Text)

            ' Ponemos a los controles su estado original
            SSTab.SelectedTab = TabConsulta
            TxtNuevaClave.Enabled = False
            cmdRefrescar.Enabled = True
            CmdRecodificar.Enabled = True
            CmdAceptar.Enabled = False
            CmdCancela.Enabled = False
            CboTipoConsulta.Enabled = True
            CboEstatusConsulta.Enabled = True
            TxtFiltro.Enabled = True
            Limpiar_valores()
            Me.Text = " Recodificacion general de empleado"
        End If
    End Sub

    ''' <summary>
    ''' Looks up the employee by CveEmpleado and the company, copies the key and name into the
    ''' capture boxes and returns True when found. The key comes from CveEmpleado, so it must be set
    ''' before the call, as the recodify handler does. Without a matching row it returns False
    ''' silently, and on error it shows a message and returns False.
    ''' </summary>
    Function TraerDatosEmpleado(VarEmpleado As String) As Boolean
        On Error GoTo L0
        Dim Sql As String = ""
        Sql = Sql & " Select         "
        Sql = Sql & " ne.id_empleado,   "
        Sql = Sql & " ne.nombre      "
        Sql = Sql & " From  NomEmpleados ne "
        Sql = Sql & " Where id_empleado =  @Clave"
        Sql = Sql & " And   id_empresa = @Empresa"
        TraerDatosEmpleado = False
        Dim Cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Clave", Trim(CveEmpleado))
        Cmd.Parameters.AddWithValue("@Empresa", Trim(glb_Id_Empresa))
        Dim Rs As SqlClient.SqlDataReader = Cmd.ExecuteReader
        If Rs.HasRows = False Then
            Rs.Close()
            Cmd.Dispose()
            Return False
        End If

        ' Only the first matching row is used.
        Rs.Read()
        TxtClave.Text = Rs("id_empleado")
        txtNombre.Text = Trim(Rs("nombre"))
        Me.Text = "Empleado Encontrado"
        Rs.Close()
        Cmd.Dispose()
        Return True
L0:
        TraerDatosEmpleado = False
        MsgBox(Err.Description, vbCritical, "Error ( TraerDatosEmpleado )")
    End Function

    ''' <summary>
    ''' Takes the key from the ColClave cell of the row holding the current cell and loads that
    ''' employee through TraerDatosEmpleado. If found, it locks the key and name boxes, enables the
    ''' new-key box and the accept and cancel buttons, disables refresh, recodify and the filters,
    ''' and switches to the capture tab; if not found, nothing changes.
    ''' </summary>
    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdRecodificar.Click
        ' This only guards an empty grid, since after a successful refresh the grid holds at least
        ' the trailing key-0 row.
        If Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If
        CveEmpleado = Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColClave").Value.ToString()

        If TraerDatosEmpleado(CveEmpleado) Then
            TxtClave.Enabled = False
            txtNombre.Enabled = False


            TxtNuevaClave.Enabled = True
            SSTab.SelectedTab = TabCaptura
            cmdRefrescar.Enabled = False
            CmdRecodificar.Enabled = False
            CmdAceptar.Enabled = True
            CmdCancela.Enabled = True
            CboTipoConsulta.Enabled = False
            CboEstatusConsulta.Enabled = False
            TxtFiltro.Enabled = False
            Me.Text = "RECODIFICAR EMPLEADO"
        End If
    End Sub

    Private Sub CmdSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Abandons a capture by clearing the boxes, re-enabling browsing controls and returning to the
    ''' query tab, without requerying the grid.
    ''' </summary>
    Private Sub CmdCancela_Click(sender As Object, e As EventArgs) Handles CmdCancela.Click
        Limpiar_valores()
        cmdRefrescar.Enabled = True
        CmdRecodificar.Enabled = True
        CmdAceptar.Enabled = False
        CmdCancela.Enabled = False
        CboTipoConsulta.Enabled = True
        CboEstatusConsulta.Enabled = True
        CboTipoConsulta.Enabled = True
        CboEstatusConsulta.Enabled = True
        TxtFiltro.Enabled = True
        SSTab.SelectedTab = TabConsulta
    End Sub
End Class
