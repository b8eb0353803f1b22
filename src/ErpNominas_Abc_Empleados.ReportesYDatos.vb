' Fills two in-memory report tables from the employee query built by EstableceSql, shows the
' general employee report in a Crystal Reports viewer, counts employees matching the form's search
' filters, and loads one employee's record into the edit controls. Every query runs on the shared
' connection Glb_cnnServer, and each method that opens a reader closes it on both the normal and
' the error path. BtnReporte_Click depends on GeneraReporteEmpleados having filled DtrptEmpleados
' first, because that table becomes the report's data source. The data methods trap errors with On
' Error handlers that show a message box and return False or 0 instead of raising.
Imports System
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class ErpNominas_Abc_Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the query yields at least one row; an empty result returns False with
    ''' no message, so BtnReporte_Click silently skips the report. The table is cleared before
    ''' reading, so rows from an earlier run never mix with the new ones.
    ''' </summary>
    Private Function GeneraReporteEmpleados() As Boolean
        On Error GoTo L0

        Dim sdr As SqlDataReader
        Dim comando As SqlCommand

        Dim StDatosReporte As String

        StDatosReporte = EstableceSql()

        GeneraReporteEmpleados = False

        comando = New SqlCommand(StDatosReporte, Glb_cnnServer)
        sdr = comando.ExecuteReader

        DtrptEmpleados.Rows.Clear()
        If sdr.HasRows = True Then
            Do While sdr.Read = True

                Dim AnosAscenso = sdr.Item("DiasAnt") / 365

                RowTemp = DtrptEmpleados.NewRow
                RowTemp("Cve_Empleado") = Trim(sdr.Item("Id_Empleado"))
                RowTemp("Nombre") = Trim(sdr.Item("nombre"))

                RowTemp("Encargado") = Trim(sdr.Item("DeptoGasto"))
                RowTemp("SubDepto") = Trim(sdr.Item("DeptoGasto"))
                RowTemp("Depto") = Trim(sdr.Item("cve_Depto"))
                RowTemp("DescripcionDepto") = Trim(sdr.Item("Depto"))

                RowTemp("Curp") = Trim(sdr.Item("curp"))
                RowTemp("Rfc") = Trim(sdr.Item("rfc"))
                RowTemp("IMSS") = Trim(sdr.Item("NSS"))
                ' Only the first four characters of tipo are kept, e.g. "ADMINISTRATIVO" becomes
                ' "ADMI"; a shorter value is kept whole.
                RowTemp("Tipo") = Trim(Mid(sdr.Item("tipo"), 1, 4))
                RowTemp("SueldoReal") = sdr.Item("SueldoReal")
                RowTemp("Estatus") = Trim(sdr.Item("estatus"))
                RowTemp("Tarjeta") = Trim(sdr.Item("tarjeta"))
                RowTemp("DiasAnt") = Trim(sdr.Item("diasant"))
                ' The date is stored as already-formatted text, e.g. 5 March 2020 becomes
                ' "05/03/2020", so the report shows it day-first whatever the machine's culture.
                RowTemp("FechaIngreso") = Format(sdr.Item("fechaingreso"), "dd/MM/yyyy")

                DtrptEmpleados.Rows.Add(RowTemp)

            Loop
            GeneraReporteEmpleados = True
        End If

        Me.Cursor = Cursors.Default
        sdr.Close()
        comando.Dispose()
        Exit Function
' If the failure happens before ExecuteReader, sdr is still Nothing, hence the check; closing an
' open reader matters because, unless the connection enables multiple active result sets, a reader
' left open blocks every later command on Glb_cnnServer.
L0:
        If Not sdr Is Nothing Then sdr.Close()
        GeneraReporteEmpleados = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraReporteEmpleados )")

    End Function

    ''' <summary>
    ''' Runs the same EstableceSql query as the general report but fills the attendance-list table,
    ''' keeping the full tipo and adding the puesto. On the no-rows path the function exits before
    ''' any assignment, so it returns the Boolean default, False.
    ''' </summary>
    Private Function GeneraListaAsistencias() As Boolean
        On Error GoTo L2
        Dim sdr As SqlDataReader
        Dim comando As SqlCommand

        Dim StDatosReporte As String

        StDatosReporte = EstableceSql()
        comando = New SqlCommand(StDatosReporte, Glb_cnnServer)
        sdr = comando.ExecuteReader

        ' The wait cursor is set only after the query has returned, so it covers just the copying
        ' of rows.
        Me.Cursor = Cursors.WaitCursor

        DtrptListaAsistencias.Rows.Clear()
        If sdr.HasRows = False Then
            Me.Cursor = Cursors.Default
            sdr.Close()
            comando.Dispose()

            Me.Cursor = Cursors.Default
            Exit Function
        End If

        Do While sdr.Read = True
            RowTemp = DtrptListaAsistencias.NewRow
            RowTemp("Cve_Empleado") = Trim(sdr.Item("id_empleado"))
            RowTemp("Nombre") = Trim(sdr.Item("nombre"))
            RowTemp("Asignacion") = Trim(sdr.Item("puesto"))
            RowTemp("Depto") = Trim(sdr.Item("cve_depto"))
            RowTemp("SubDepto") = Trim(sdr.Item("DeptoGasto"))
            RowTemp("NomDepartamento") = Trim(sdr.Item("Depto"))
            RowTemp("Tipo") = Trim(sdr.Item("tipo"))
            RowTemp("Estatus") = Trim(sdr.Item("estatus"))
            DtrptListaAsistencias.Rows.Add(RowTemp)
        Loop

        sdr.Close()
        comando.Dispose()
        Me.Cursor = Cursors.Default

        GeneraListaAsistencias = True
        Exit Function
L2:
        If Not sdr Is Nothing Then sdr.Close()
        Me.Cursor = Cursors.Default
        GeneraListaAsistencias = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListasAsistencias )")
    End Function

    ''' <summary>
    ''' Nothing is shown when the user answers No or when GeneraReporteEmpleados returns False. The
    ''' viewer opens non-modally, so this handler returns while the report is still visible; the
    ''' shared glb_objeto_reporte is replaced by a new ReportDocument on each click.
    ''' </summary>
    Private Sub BtnReporte_Click(sender As Object, e As EventArgs) Handles BtnReporte.Click

        If MsgBox("Deseas generar el reporte general del catalogo de empleados ? ", vbYesNo + MsgBoxStyle.Question, "Generar reporte general del catalogo de empleados") = vbYes Then
            If GeneraReporteEmpleados() = False Then
                Exit Sub
            End If
            Dim ObjVisor As New Erp_Visor_Reportes

            glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            glb_nombre_reporte_crystal = "rptEmpleados.rpt"
            ObjVisor.Text = "Reporte general del catalogo de empleados"

            ' The path is built from the reports root, the application title and the file name,
            ' e.g. root "C:\Reportes" and title "Nominas" give
            ' "C:\Reportes\Nominas\rptEmpleados.rpt".
            glb_objeto_reporte.Load(GlbRutaAccesoReportes + "\" + My.Application.Info.Title _
                                    + "\" + glb_nombre_reporte_crystal)
            glb_objeto_reporte.SetDataSource(DtrptEmpleados)
            ObjVisor.Visor.ReportSource = glb_objeto_reporte
            ObjVisor.WindowState = FormWindowState.Maximized
            ObjVisor.Show()
        End If

    End Sub

    ''' <summary>
    ''' Counts the employees that the search controls would select, joining each employee to its
    ''' department within the current hosting user. An error returns 0, the same value as no
    ''' matches, so callers cannot tell the two apart.
    ''' </summary>
    Private Function CuentaRegistros() As Integer

        On Error GoTo L0
        Dim Cmd As SqlCommand
        Dim Str As String
        Dim Rg As Integer

        Str = ""
        Str = Str & " Select coalesce(Count(*),0) As registros               "
        Str = Str & " From   NomEmpleados ne, Nom_Departamentos nd  "
        Str = Str & " Where  ne.departamento = nd.departamento               "
        Str = Str & " And    ne.glb_usuario_hosting = nd.glb_usuario_hosting "
        Str = Str & " And    ne.glb_usuario_hosting = @glb_usuario_hosting        "

        ' The typed text is matched as a substring of either the name or the employee column, e.g.
        ' "ANA" matches any value containing "ANA".
        If Trim(TxtNombreConsulta.Text) <> "" Then
            Str = Str & " And ( ne.nombre    like ('%' + @nombre + '%')     "
            Str = Str & " Or    ne.empleado  like ('%' + @nombre + '%'))    "
        End If
        ' The department fragment is appended directly after the Where conditions, so it has to be
        ' empty or begin with its own And for the statement to stay valid.
        Str = Str & Crear_filtro_nominas_departamentos(LstDeptos)

        If Trim(CboEstatusConsulta.Text) <> "" And Trim(CboEstatusConsulta.Text) <> "TODOS" And Trim(CboEstatusConsulta.Text) <> "TODAS" Then
            Str = Str & " And ne.estatus = @estatus"
        End If

        If Trim(CboTipoConsulta.Text) <> "" And Trim(CboTipoConsulta.Text) <> "TODOS" And Trim(CboTipoConsulta.Text) <> "TODAS" Then
            Str = Str & " And ne.tipo = @tipo"
        End If

        If Trim(CboPuestoConsulta.Text) <> "" And Trim(CboPuestoConsulta.Text) <> "TODOS" And Trim(CboPuestoConsulta.Text) <> "TODAS" Then
            Str = Str & " And ne.puesto = @puesto"
        End If

        Cmd = New SqlCommand(Str, Glb_cnnServer)
        ' All five parameters are added every time; a value only takes effect when its matching
        ' condition was appended above.
        Cmd.Parameters.AddWithValue("@glb_usuario_hosting", Trim(glb_usuario_hosting))
        Cmd.Parameters.AddWithValue("@nombre", Trim(TxtNombreConsulta.Text))
        Cmd.Parameters.AddWithValue("@estatus", Trim(CboEstatusConsulta.Text))
        Cmd.Parameters.AddWithValue("@tipo", Trim(CboTipoConsulta.Text))
        Cmd.Parameters.AddWithValue("@puesto", Trim(CboPuestoConsulta.Text))
        ' ExecuteScalar returns the single count column, which is converted to Integer on
        ' assignment.
        Rg = Cmd.ExecuteScalar
        Cmd.Dispose()

        CuentaRegistros = Rg
        Exit Function
L0:
        CuentaRegistros = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( CuentaRegistros )")

    End Function

    ''' <summary>
    ''' Loads one employee by id into the edit controls and returns True only when the row exists.
    ''' When it does not, the controls keep their previous values, False is returned without a
    ''' message, and LoadImage still runs for the id.
    ''' </summary>
    Function TraerDatos_NomEmpleados(ByVal VarEmpleado As String) As Boolean
        On Error GoTo L5

        Dim Str As String
        Dim Sdr As SqlDataReader
        Dim Cmd As SqlCommand

        Dim Fecha As String
        Dim FechaBajaAdmin As String

        Str = ""
        Str = Str & " Select              "
        Str = Str & " ne.id_empleado,        "
        Str = Str & " Coalesce(ne.Nom,'') as Nom,Coalesce(ne.App,'') as App,Coalesce(ne.Apm,'') as Apm ,"
        Str = Str & " ne.nombre,"
        Str = Str & " Coalesce(ne.Cve_Depto,'') as Cve_Depto, Coalesce(ne.Cve_DeptoGasto,'') as Cve_DeptoGasto, "
        Str = Str & " Coalesce(ne.Ctactb_Empleado,'')Ctactb_Empleado,Coalesce(ne.CtaGastos,'')CtaGastos, "
        ' Null dates become 01/01/1900 so the date pickers always receive a value, and null text
        ' columns become '' so Trim never sees DBNull; id_sucursal, id_puesto, the ok_ flags,
        ' estatus, fum and id_usuario are not coalesced.
        Str = Str & " Coalesce(ne.fechanacimiento,'01/01/1900')fechanacimiento,"
        Str = Str & " Coalesce(ne.sexo,'') sexo,"
        Str = Str & " Coalesce(ne.rfc,'') rfc,"
        Str = Str & " Coalesce(ne.curp,'')curp,"
        Str = Str & " Coalesce(ne.NSS,'')NSS,"
        Str = Str & " ne.id_sucursal,     "
        Str = Str & " Coalesce(ne.direccion,'')direccion,"
        Str = Str & " Coalesce(ne.colonia,'')colonia,"
        Str = Str & " Coalesce(ne.ciudad,'')ciudad,"
        Str = Str & " Coalesce(ne.estado,'')estado,          "
        Str = Str & " Coalesce(ne.c_Pais,'')c_Pais,          "
        Str = Str & " Coalesce(ne.c_cpostal,'')c_cpostal,  "
        Str = Str & " Coalesce(ne.tel_oficina,'')tel_oficina,     "
        Str = Str & " Coalesce(ne.tel_celular,'')tel_celular,     "
        Str = Str & " Coalesce(ne.email,'')email,     "
        Str = Str & " Coalesce(ne.Tipo,'') as Tipo,"
        Str = Str & " ne.id_puesto,          "
        Str = Str & " Coalesce(ne.fechaingreso,'01/01/1900') fechaingreso,   "
        Str = Str & " Coalesce(ne.SalarioDiarioInt,0) as SalarioDiarioInt, "
        Str = Str & " Coalesce(ne.SueldoNominal,0) as SueldoNominal,"
        Str = Str & " Coalesce(ne.SueldoReal,0) as SueldoReal, "
        Str = Str & " Coalesce(ne.banco,'') banco,"
        Str = Str & " Coalesce(ne.tarjeta,'') tarjeta,         "
        Str = Str & " Coalesce(ne.cuenta,'') cuenta,          "
        Str = Str & " Coalesce(ne.clabe,'') clabe,"
        Str = Str & " Coalesce(ne.tieneLicencia,'NO') tieneLicencia,       "
        Str = Str & " Coalesce(ne.tipoLicencia,'') tipoLicencia,       "
        Str = Str & " Coalesce(ne.licencia,'') licencia,       "
        Str = Str & " Coalesce(ne.tipo_pago,'') tipo_pago,       "
        Str = Str & " ne.ok_ife,          "
        Str = Str & " ne.ok_curp,         "
        Str = Str & " ne.ok_acta,         "
        Str = Str & " ne.ok_comprobante,  "
        Str = Str & " ne.ok_otros,        "
        Str = Str & " ne.estatus,         "
        Str = Str & " ne.fum,             "
        Str = Str & " ne.id_usuario,       "

        'INFORMACION DE LA BAJA OPERATIVA
        Str = Str & " (SELECT TOP 1 Fum FROM Nom_EventosEmpleados WHERE Id_Empleado = @Id_Empleado  AND Evento = 'Baja Empleado Operativa' ORDER BY Fum DESC) AS FBajaOp,       "


        'INFORMACION DE LA BAJA ADMINISTRATIVA
        Str = Str & " (SELECT TOP 1 Fum FROM Nom_EventosEmpleados WHERE Id_Empleado = @Id_Empleado  AND Evento = 'Baja Empleado Administrativa' ORDER BY Fum DESC) AS FBajaAdmin       "

        ' The two subqueries above return the latest Fum of the operative and administrative baja
        ' events for the same @Id_Empleado, or NULL when no such event exists.
        Str = Str & " From   Nom_Empleados ne  "
        Str = Str & " Where  ne.id_empleado             = @Id_Empleado"

        TraerDatos_NomEmpleados = False

        Cmd = New SqlCommand(Str, Glb_cnnServer)
        Cmd.Parameters.AddWithValue("@Id_Empleado", Trim(VarEmpleado))
        Sdr = Cmd.ExecuteReader()

        ' glb_contador ends at 0 when no employee is found and at 1 when one is loaded.
        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor

        If Sdr.HasRows = True Then

            Sdr.Read()

            txtId_Empleado.Text = Trim(Sdr.Item("id_empleado"))
            txtNombre.Text = Trim(Sdr.Item("Nom"))
            txtAPP.Text = Trim(Sdr.Item("App"))
            txtAPM.Text = Trim(Sdr.Item("Apm"))
            DpFechaNacimiento.Value = Sdr.Item("fechanacimiento")
            CboSexo.Text = Trim(Sdr.Item("sexo"))
            TxtRFC.Text = Trim(Sdr.Item("rfc"))
            TxtCurp.Text = Trim(Sdr.Item("curp"))
            TxtIMSS.Text = Trim(Sdr.Item("Nss"))
            CmbSucursal.Text = Trim(UCase(Sdr.Item("id_sucursal")))
            TxtDireccion.Text = Trim(Sdr.Item("direccion"))
            cmbColonia.Text = Trim(Sdr.Item("colonia"))
            CmbCiudad.Text = Trim(UCase(Sdr.Item("ciudad")))
            CmbEstado.Text = Trim(UCase(Sdr.Item("estado")))
            cmbPais.Text = Trim(UCase(Sdr.Item("c_Pais")))
            TxtCodigoPostal.Text = Trim(Sdr.Item("c_cpostal"))
            TxtTelOficina.Text = Trim(Sdr.Item("tel_oficina"))
            TxtTelCelular.Text = Trim(Sdr.Item("tel_celular"))
            TxtCorreoElectronico.Text = Trim(Sdr.Item("email"))
            CboDepartamento.SelectedValue = Trim(Sdr.Item("cve_Depto"))
            CmbDeptoGasto.SelectedValue = Trim(Sdr.Item("cve_DeptoGasto"))
            CboTipo.Text = Trim(Sdr.Item("tipo"))
            CboPuesto.SelectedValue = Sdr.Item("id_puesto")
            NumSalDiarioInt.Value = Sdr.Item("SalarioDiarioInt")
            NumSalDiarioNom.Value = Sdr.Item("SueldoNominal")
            NumSalDiarioReal.Value = Sdr.Item("SueldoReal")
            DpFechaIngreso.Value = Sdr.Item("fechaingreso")
            CmbBanco.Text = Trim(Sdr.Item("banco"))
            TxtCuentaBanco.Text = Trim(Sdr.Item("cuenta"))
            TxtTarjeta.Text = Trim(Sdr.Item("tarjeta"))
            TxtClabe.Text = Trim(Sdr.Item("clabe"))

            ' An empty or unrecognized payment type falls back to the account option, e.g. the ''
            ' produced by the Coalesce selects OptCuenta.
            Select Case Trim(UCase(Sdr.Item("tipo_pago")))
                Case "EFECTIVO"
                    OptEfectivo.Checked = True
                Case "CUENTA"
                    OptCuenta.Checked = True
                Case "TARJETA"
                    optTarjeta.Checked = True
                Case "CLABE"
                    optClabe.Checked = True
                Case Else
                    OptCuenta.Checked = True
            End Select

            ' These flags are read without Coalesce, so a NULL value cannot convert to Boolean and
            ' sends execution to the error handler.
            ChkIFE.Checked = Sdr.Item("ok_ife")
            ChkCURP.Checked = Sdr.Item("ok_curp")
            ChkACTA.Checked = Sdr.Item("ok_acta")
            ChkComprobante.Checked = Sdr.Item("ok_comprobante")
            ChkOtrosDocumentos.Checked = Sdr.Item("ok_otros")
            CmbEstatus.Text = Trim(Sdr.Item("estatus"))
            TxtFum.Text = Format(Sdr.Item("fum"), "dd/MM/yyyy HH:mm")
            TxtId_Usuario.Text = Trim(Sdr.Item("id_usuario"))
            cboTieneLicencia.Text = Trim(Sdr.Item("tieneLicencia"))
            cboTipoLicencia.Text = Trim(Sdr.Item("tipoLicencia"))
            txtLicencia.Text = Trim(Sdr.Item("licencia"))

            'Valida Fecha Baja Operativa
            If Not Sdr.Item("FBajaOp") Is Nothing AndAlso Not Sdr.Item("FBajaOp").ToString() = "" Then
                ' A NULL subquery result arrives as DBNull rather than Nothing; its ToString is
                ' "", which is what sends it to the Else branch. The date round-trips through text
                ' in the current culture via ToString and Parse.
                Fecha = Sdr.Item("FBajaOp").ToString()
                dtp_Operativo.Value = DateTime.Parse(Fecha)
            Else
                ' 01/01/1999 stands for no operative baja; its day and month are equal, so it
                ' parses to the same date under day-first or month-first cultures.
                dtp_Operativo.Value = DateTime.Parse("01/01/1999")
            End If

            'Valida Fecha Baja Administrativa
            If Not Sdr.Item("FBajaAdmin") Is Nothing AndAlso Not Sdr.Item("FBajaAdmin").ToString() = "" Then
                FechaBajaAdmin = Sdr.Item("FBajaAdmin").ToString()

                dtp_Administrativo.Value = DateTime.Parse(FechaBajaAdmin)
            Else
                ' Same fallback date as the operative baja, meaning no administrative baja was
                ' recorded.
                dtp_Administrativo.Value = DateTime.Parse("01/01/1999")
            End If

            glb_contador = glb_contador + 1
            TraerDatos_NomEmpleados = True
        End If

        Me.Cursor = Cursors.Default
        ' The reader is closed before LoadImage runs, so the shared connection no longer holds an
        ' open reader when the image is loaded.
        Sdr.Close()
        Cmd.Dispose()
        LoadImage(VarEmpleado)
        Exit Function

L5:
        ' Sdr is Nothing when the failure occurs before ExecuteReader; otherwise the reader is
        ' closed so the shared connection stays usable.
        If Not Sdr Is Nothing Then Sdr.Close()
        Me.Cursor = Cursors.Default
        TraerDatos_NomEmpleados = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al traer los datos del empleado")

    End Function

End Class
