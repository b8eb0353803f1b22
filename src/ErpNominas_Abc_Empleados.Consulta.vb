' Loads and acts on the employee list of this form. RellenaGrid turns the filter controls into
' stored-procedure arguments, reads the returned rows into Grid, colours each row by its status
' flags and updates the progress bar and title count. The button handlers set AccionEmpleados to a
' numeric action code, 1 to add, 2 to modify, 3 to view, 4 and 5 from the two delete-titled
' buttons and 0 on exit, and take the key from Grid's current row. EstableceSql builds an
' equivalent filtered SELECT text from the same controls.
Imports System.Data.SqlClient


Partial Public Class ErpNominas_Abc_Empleados
    Inherits Form

    Private Function EstableceSql() As String

        ' Builds one SELECT over Nom_Empleados with the filters appended as And clauses.
        ' Descriptions and optional text come back as '' and missing dates as 01/01/1900 rather
        ' than NULL.
        Dim Sql As String = ""
        Sql = ""
        Sql = Sql & " Select             "
        Sql = Sql & " ne.id_empleado,       "
        Sql = Sql & " ne.nombre,         "
        Sql = Sql & " Coalesce(ne.rfc,'') rfc, "
        Sql = Sql & " Coalesce(ne.curp,'') curp, "
        Sql = Sql & " ne.NSS,           "
        Sql = Sql & " ne.id_sucursal,    "
        ' These three columns are unqualified, so they resolve against Nom_Empleados, the only
        ' table in the outer FROM.
        Sql = Sql & " coalesce(ctactb_Empleado,'') ctactb_Empleado, coalesce(ctaGastos,'') ctaGastos, Cve_Depto,"
        ' Each description is a correlated lookup by code wrapped in Coalesce, so an employee
        ' without a matching department, expense department or position still appears, with an
        ' empty description.
        Sql = Sql & " Coalesce((Select Descripcion From Nom_Departamentos D Where D.Cve_Depto=ne.Cve_Depto),'') as Depto, "
        Sql = Sql & " Coalesce((Select Descripcion From Nom_DeptoGastos G Where G.Cve_Depto=ne.Cve_DeptoGasto),'') as DeptoGasto, "
        Sql = Sql & " Coalesce((Select Descripcion From Nom_Puestos P Where P.Id_Puesto=ne.Id_Puesto),'') as Puesto, "
        Sql = Sql & " Coalesce(ne.tipo,'')Tipo,           "
        ' Days from hire date to now. A missing FechaIngreso counts from 01/01/1900, giving a very
        ' large value instead of NULL.
        Sql = Sql & " DateDiff (d,coalesce(FechaIngreso,'01/01/1900'),GETDATE()) DiasAnt, "
        Sql = Sql & " Coalesce(ne.fechanacimiento,'01/01/1900') fechanacimiento,"
        Sql = Sql & " Coalesce(ne.fechaingreso,'01/01/1900') fechaingreso,  "
        Sql = Sql & " Coalesce(ne.SalarioDiarioInt,0) SalarioDiarioInt,         "
        Sql = Sql & " Coalesce(ne.tarjeta,'') tarjeta,        "
        Sql = Sql & " Coalesce(ne.banco,'')banco,          "
        Sql = Sql & " ne.SueldoReal, "
        Sql = Sql & " ne.estatus,        "
        Sql = Sql & " Coalesce(ne.tieneLicencia,'NO') tieneLicencia,       "
        Sql = Sql & " Coalesce(ne.tipoLicencia,'') tipoLicencia,       "
        Sql = Sql & " Coalesce(ne.licencia,'') licencia,       "
        Sql = Sql & " ne.fum,            "
        Sql = Sql & " ne.id_usuario      "
        Sql = Sql & " From  Nom_Empleados ne     "
        ' Always-present WHERE that drops the -1 row, so every optional filter below can safely
        ' begin with And.
        Sql = Sql & " Where ne.id_empleado <>-1"
        'BUSQUEDA POR SUCURSAL
        If Trim(CmbId_SucursalConsulta.Text) <> "" And Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then
            ' Single quotes are doubled before the value is placed inside the SQL literal.
            Sql = Sql & " And ne.id_sucursal = '" & Replace(Trim(CmbId_SucursalConsulta.Text), "'", "''") & "'"
        End If
        'Busqueda por nombre
        If Trim(TxtNombreConsulta.Text) <> "" Then
            ' One search text is matched as a substring against name, RFC, CURP and id, with the
            ' ORs grouped in parentheses so they AND with the other filters. For example, "LOP"
            ' yields like ('%LOP%') on all four columns.
            Sql = Sql & " And ( ne.nombre      like ('%" & Replace(Trim(TxtNombreConsulta.Text), "'", "''") & "%')   "
            Sql = Sql & "      or ne.rfc       like ('%" & Replace(Trim(TxtNombreConsulta.Text), "'", "''") & "%')   "
            Sql = Sql & "      or ne.curp      like ('%" & Replace(Trim(TxtNombreConsulta.Text), "'", "''") & "%')   "
            Sql = Sql & "      or ne.id_empleado  like ('%" & Replace(Trim(TxtNombreConsulta.Text), "'", "''") & "%'))  "
        End If
        'BUSQUEDA POR DEPARTAMENTO
        Sql = Sql & Crear_filtro_nominas_departamentos(LstDeptos)
        'BUSQUEDA POR ESTATUS
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.estatus = '" & Replace(Trim(CboEstatusConsulta.Text), "'", "''") & "'"
        End If
        'BUSQUEDA POR DIRECTO IND
        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Sql = Sql & " And ne.tipo = '" & Replace(Trim(CboTipoConsulta.Text), "'", "''") & "'"
        End If
        'BUSQUEDA POR PUESTO
        If Trim(CboPuestoConsulta.Text) <> "" And Trim(CboPuestoConsulta.Text) <> "TODOS" And Trim(CboPuestoConsulta.Text) <> "TODAS" Then
            ' The position filter uses the combo's SelectedValue unquoted, not its displayed text.
            Sql = Sql & " And ne.id_puesto = " & Trim(CboPuestoConsulta.SelectedValue)
        End If

        ' Rows are ordered by employee id.
        Sql = Sql & " Order By  ne.id_empleado Asc   "

        Return Sql

    End Function

    Private Sub RellenaGrid()
        ' Any runtime error jumps to the handler at the end, which restores the cursor and closes
        ' the reader if it was opened.
        On Error GoTo Error_al_cargar_datos_Grid

        Dim id_empleado As SqlDataReader
        Dim id_sucursal As String = ""
        Dim Nombre As String = ""

        ' The department table is created, cleared and filled from LstDeptos, and then passed
        ' whole to NOM_SP_Empleados.
        Dim Dt_deptos As New DataTable("dtDeptos")
        VOficina.CrearDtTempString(Dt_deptos)
        Dt_deptos.Rows.Clear()
        VOficina.DeList_a_dt_Sel(Dt_deptos, LstDeptos, 2)
        Dim estatus As String = ""
        Dim Tipo As String = ""
        Dim Puesto As Integer = 0
        Dim NivelAdmin As String = ""
        Dim Cbono As Integer = 0

        ' The checkbox becomes a 1/0 flag that is passed as the last procedure argument.
        Cbono = IIf(chkTodos.Checked = True, 1, 0)

        If Trim(CmbId_SucursalConsulta.Text) <> "" And Trim(CmbId_SucursalConsulta.Text) <> "TODOS" And Trim(CmbId_SucursalConsulta.Text) <> "TODAS" Then
            id_sucursal = Trim(CmbId_SucursalConsulta.Text)
        End If
        If Trim(TxtNombreConsulta.Text) <> "" Then
            Nombre = Trim(TxtNombreConsulta.Text)
        End If
        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            estatus = Trim(CboEstatusConsulta.Text)
        End If
        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Tipo = Trim(CboTipoConsulta.Text)
        End If
        If Trim(CboPuestoConsulta.Text) <> "" And Trim(CboPuestoConsulta.Text) <> "TODOS" And Trim(CboPuestoConsulta.Text) <> "TODAS" And CboPuesto.Items.Count > 0 Then
            ' SelectedValue is converted implicitly to the Integer Puesto.
            Puesto = CboPuestoConsulta.SelectedValue
        End If

        ' The reader must expose columns such as asignado, ChecaAsistencia, totalConceptos,
        ' Prorrateos, FumAdmin, EstatusOpe and FumOpe, which the SELECT from EstableceSql does not
        ' produce.
        id_empleado = NOM_SP_Empleados(id_sucursal, Nombre, Tipo, estatus, Dt_deptos, NivelAdmin, Puesto, Cbono)

        Grid.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        Grid.Rows.Clear()
        glb_contador = 0
        Barra.Value = 0

        If (id_empleado.HasRows = True) Then
            Do While id_empleado.Read
                Dim Fecha As String
                ' Birth date is compared as trimmed text against the 1900 sentinel in several
                ' layouts. A match shows an empty cell; otherwise the value is formatted as
                ' dd/MM/yyyy.
                If Trim(id_empleado("FechaNacimiento")) = "" Or Trim(id_empleado("FechaNacimiento")) = "01/01/1900" Or Trim(id_empleado("FechaNacimiento")) = "01/01/1900 00:00" Or Trim(id_empleado("fechanacimiento")) = "1900/01/01 00:00" Or Trim(id_empleado("fechanacimiento")) = "1900/01/01" Then
                    Fecha = ""
                Else
                    Fecha = Format(id_empleado("FechaNacimiento"), "dd/MM/yyyy")
                End If
                ' Argument order must match the grid's column order exactly, because Rows.Add
                ' fills cells by position.
                Grid.Rows.Add(id_empleado("asignado"), id_empleado("ChecaAsistencia"), Trim(id_empleado("id_empleado")), Trim(id_empleado("ctactb_empleado")), Trim(id_empleado("nombre")), Trim(id_empleado("id_sucursal")), Trim(id_empleado("ctaGastos")), Trim(id_empleado("totalConceptos")), Trim(id_empleado("Prorrateos")), Trim(id_empleado("DeptoGasto")), Trim(id_empleado("Depto")), Trim(id_empleado("tipo")), Trim(id_empleado("Puesto")), Trim(Fecha), Trim(id_empleado("NSS")), Trim(id_empleado("rfc")), Trim(id_empleado("curp")), Format(id_empleado("fechaingreso"), "dd/MM/yyyy"), FormatNumber(id_empleado("SalarioDiarioInt"), 2), Trim(id_empleado("estatus")), Trim(id_empleado("FumAdmin")), Trim(id_empleado("EstatusOpe")), Trim(id_empleado("FumOpe")), Format(id_empleado("fum"), "dd/MM/yyyy HH:mm"), Trim(id_empleado("id_usuario")))
                ' Rows whose asignado is not True are greyed.
                If id_empleado("asignado") <> True Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightGray
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.DarkGray
                Else
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Black
                End If
                ' Status colouring runs after the asignado colouring and overrides it. Example:
                ' asignado False with estatus INACTIVO ends pink on maroon; asignado True, estatus
                ' activo and EstatusOpe INACTIVO ends dark orange. The comparison ignores case.
                If (Trim(id_empleado("estatus")).ToUpper <> "ACTIVO") Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightPink
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                ElseIf Trim(id_empleado("EstatusOpe")).ToUpper <> "ACTIVO" Then
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DarkOrange
                    Grid.Rows(Grid.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.Maroon
                End If
                glb_contador = glb_contador + 1
                ' The counter was just incremented while Barra.Value still holds the previous
                ' count, so Maximum becomes the new count and the bar stays full. After the third
                ' row, Value 2 gives Maximum 3, then Value 3.
                Barra.Maximum = Barra.Value + 1
                Barra.Value = glb_contador
            Loop
        End If
        id_empleado.Close()

        ' With no rows, Maximum may still be 0, so it is raised to 1 and filled so the bar shows
        ' completion either way.
        If Barra.Maximum = 0 Then
            Barra.Maximum = 1
            Barra.Value = Barra.Maximum
        Else
            Barra.Value = Barra.Maximum
        End If

        Me.Cursor = Cursors.Default
        ' The title shows how many rows were loaded, for example "(42) EMPLEADOS".
        Me.Text = "(" & Trim(glb_contador) & ") EMPLEADOS"

        Exit Sub
Error_al_cargar_datos_Grid:
        Me.Cursor = Cursors.Default
        ' If the procedure call itself failed, the reader is Nothing, so it is checked before
        ' closing.
        If Not id_empleado Is Nothing AndAlso Not id_empleado.IsClosed Then
            id_empleado.Close()
        End If
        MsgBox(Err.Description, vbCritical, "Error al cargar la informacion en el grid")
    End Sub

    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles CmdRefrescar.Click
        RellenaGrid()
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The action code is reset to 0 before the form closes.
        AccionEmpleados = 0
        Me.Close()
    End Sub

    Private Sub CmdAgregar_Click(sender As Object, e As EventArgs) Handles CmdAgregar.Click
        ' Add mode clears all fields, switches to the capture tab and stamps the modification date
        ' and current user up front. The id box is disabled, so the user does not type the id.
        AccionEmpleados = 1
        DesActivaAcciones()
        ActivaOpciones()
        ActivaControles()
        Limpiar_valores()
        SSTab.SelectedTab = TabCaptura
        txtId_Empleado.Enabled = False
        TxtFum.Text = Format(Date.Now, "dd/MM/yyyy HH:mm")
        TxtId_Usuario.Text = Trim(Glb_Id_Usuario)

        Me.Text = "AGREGAR EMPLEADO"
        txtId_Empleado.Focus()
    End Sub

    Private Sub CmdModificar_Click(sender As Object, e As EventArgs) Handles CmdModificar.Click
        ' Every row-based action needs at least one grid row. Otherwise it stops with a message
        ' and leaves AccionEmpleados unchanged.
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionEmpleados = 2
        ' The key comes from the ColEmpleado cell of the row holding the current cell, and is kept
        ' in glb_empleado for the later steps.
        glb_empleado = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString

        ' Controls are enabled and the tab switched only when TraerDatos_NomEmpleados returns
        ' True. Otherwise the grid is likely stale and the user is asked to refresh.
        If TraerDatos_NomEmpleados(glb_empleado) = True Then
            ActivaControles()
            ActivaOpciones()
            DesActivaAcciones()
            txtId_Empleado.Enabled = False

            SSTab.SelectedTab = TabCaptura

            Me.Text = "MODIFICAR EMPLEADO : " & Trim(glb_empleado)
        Else
            MsgBox("Numero de empleado no localizado, refresca los datos e intenta de nuevo", vbCritical, "Empleado no localizado")
        End If
    End Sub

    Private Sub CmdEliminar_Click(sender As Object, e As EventArgs) Handles CmdEliminar.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Delete does not open the capture tab. It sets code 4, records the row's id and status,
        ' loads the record and calls CmdAceptar_Click directly, so those values must be set before
        ' that call.
        AccionEmpleados = 4
        glb_empleado = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString
        EstatusEmp = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        If TraerDatos_NomEmpleados(glb_empleado) = True Then
            Me.Text = "ELIMINAR EMPLEADO : " & Trim(glb_empleado)
            CmdAceptar_Click(sender, e)
        Else
            MsgBox("Numero de empleado no localizado, refresca los datos e intenta de nuevo", vbCritical, "Empleado no localizado")
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona Una Celda Valida e Intenta de Nuevo La Funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        ' Same path as CmdEliminar_Click, but with action code 5, under the same delete title.
        AccionEmpleados = 5
        glb_empleado = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString
        EstatusEmp = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEstatus").Value.ToString

        If TraerDatos_NomEmpleados(glb_empleado) = True Then
            Me.Text = "ELIMINAR EMPLEADO : " & Trim(glb_empleado)
            CmdAceptar_Click(sender, e)
        Else
            MsgBox("Numero de empleado no localizado, refresca los datos e intenta de nuevo", vbCritical, "Empleado no localizado")
        End If
    End Sub

    Private Sub CmdConsultar_Click(sender As Object, e As EventArgs) Handles CmdConsultar.Click
        If Me.Grid.Rows.Count < 1 Then
            MsgBox("Selecciona una celda valida e intenta de nuevo la funcion", vbInformation, "Celda Invalida")
            Exit Sub
        End If

        AccionEmpleados = 3
        glb_empleado = Me.Grid.Rows(Grid.CurrentCell.RowIndex).Cells("ColEmpleado").Value.ToString

        If TraerDatos_NomEmpleados(glb_empleado) = True Then
            ' View mode loads the record like modify but calls DesActivaControles instead of
            ' ActivaControles, and leaves txtId_Empleado as it is.
            DesActivaControles()
            ActivaOpciones()
            DesActivaAcciones()

            SSTab.SelectedTab = TabCaptura

            Me.Text = "CONSULTAR EMPLEADO : " & Trim(glb_empleado)
        Else
            MsgBox("Numero de empleado no localizado, refresca los datos e intenta de nuevo", vbCritical, "Empleado no localizado")
        End If
    End Sub

End Class
