' Runs payroll and attendance queries against the shared connection Glb_cnnServer, almost always
' filtered by the current company in Glb_Id_Empresa, to count open loans, total scheduled amounts,
' find attendance rows, fill list controls and insert deductions and attendance movements.
' Employee lookups put their results into the module's public glb_* fields, so those fields
' describe only the employee most recently loaded by Traer_datos_nominas_empleado. Deletes and
' inserts run inside a transaction the caller passes in, so the caller can remove old marker rows
' and insert new movements as one unit and then commit or roll back. Many routines use On Error
' handlers that return 0, -1 or False, often after a message box, instead of raising. Formato and
' NZ produce fixed-width, uppercase text with punctuation and accents replaced.
Imports System.Data.SqlClient

Imports ThoughtWorks.QRCode.Codec
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports ThoughtWorks
Imports System.Drawing.Imaging

Imports System.Runtime.InteropServices
Imports zkemkeeper


Module Erp_Nominas
    ''' <summary>
    ''' Counts the employee's loans in Nom_Prestamos whose status is CAPTURA or AUTORIZADO for the
    ''' current company, so a result above zero means an open or pending loan exists. On a database
    ''' error the handler shows a message and returns 0, the same value as having no open loans.
    ''' </summary>
    Public Function ChecaPrestamoCaptura(ByVal Cve_Empleado As String) As Integer
        On Error GoTo Err_ChecaPrestamoCaptura
        Dim VL_Sql As String
        Dim VL_Cuantos As Integer
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select CoalEsce(Count(*),0) As Cuenta          "
        VL_Sql = VL_Sql & " From  Nom_Prestamos "
        VL_Sql = VL_Sql & " Where estatus in ('CAPTURA','AUTORIZADO')      "
        VL_Sql = VL_Sql & " And   id_empleado  = @id_empleado "
        VL_Sql = VL_Sql & " And   id_empresa = @id_empresa"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(Cve_Empleado))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ' ExecuteScalar returns an Object, which is converted implicitly to Integer on assignment.
        VL_Cuantos = cmd.ExecuteScalar
        cmd.Dispose()
        Return VL_Cuantos
Err_ChecaPrestamoCaptura:
        VL_Cuantos = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ChecaPrestamoCaptura )")
        Return VL_Cuantos
    End Function
    ''' <summary>
    ''' Sums importe in Nom_Movimientos_Nomina for one employee, concept and movement in the current
    ''' company; COALESCE turns an empty match into 0. The return type is Integer, so the implicit
    ''' conversion rounds any fractional total to the nearest whole number with banker's rounding,
    ''' e.g. 1250.50 becomes 1250 and 1251.50 becomes 1252. An error shows a message and returns 0.
    ''' </summary>
    Public Function DameImportePrestamoProg(ByVal VarEmpleado As String,
                                            ByVal VarConcepto As String,
                                            ByVal VarMovimiento As String) As Integer
        On Error GoTo Err_TraeImporteProgramado
        Dim VL_Sql As String
        Dim ImportePrograaa As Integer
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select CoalEsce (Sum(importe),0) As Importe        "
        VL_Sql = VL_Sql & " From  Nom_Movimientos_Nomina                  "
        VL_Sql = VL_Sql & " Where id_empleado	= @id_empleado   "
        VL_Sql = VL_Sql & " And   concepto    = @concepto   "
        VL_Sql = VL_Sql & " And   movimiento  = @movimiento "
        VL_Sql = VL_Sql & " And   id_empresa = @id_empresa"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        cmd.Parameters.AddWithValue("@concepto", Trim(VarConcepto))
        cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ImportePrograaa = cmd.ExecuteScalar
        cmd.Dispose()
        Return ImportePrograaa
Err_TraeImporteProgramado:
        ImportePrograaa = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( DameImportePrestamoProg )")
        Return ImportePrograaa
    End Function
    ''' <summary>
    ''' Finds id_empleado from the number an employee has on a given time clock; each clock name
    ''' selects the Nom_Empleados column holding that number. No return type is declared, so the
    ''' result is an Object that holds the employee id or "" when nothing matches. With no error
    ''' handler, database errors reach the caller.
    ''' </summary>
    Public Function DameCveEmpleado(ByVal CveNoi As String, ByVal Checador As String)
        Dim Empleado As String
        Dim ChecadorEmp As String
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select id_empleado            "
        VL_Sql = VL_Sql & " From   Nom_Empleados   "

        ' BODEGA, ESTABLO, MIDAZA and OFICINA pick cvenoi, cvenoi2, cvenoi3 and cvenoi4; any other
        ' name, in any case, falls back to cvenoi.
        Select Case UCase(Checador)
            Case "BODEGA"
                ChecadorEmp = "cvenoi"
            Case "ESTABLO"
                ChecadorEmp = "cvenoi2"
            Case "MIDAZA"
                ChecadorEmp = "cvenoi3"
            Case "OFICINA"
                ChecadorEmp = "cvenoi4"
            Case Else
                ChecadorEmp = "cvenoi"
        End Select

        ' Val drops leading zeros, so a clock number "00123" is compared as '123'; text that does
        ' not start with a digit becomes 0. The column name comes only from the fixed Select Case
        ' values above.
        VL_Sql = VL_Sql & " Where " & Trim(ChecadorEmp) & " = '" & Val(CveNoi) & "'"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        Dim dr_Datos As SqlDataReader
        dr_Datos = cmd.ExecuteReader
        Empleado = ""
        ' Only the first matching row is read; if several employees share the number, whichever
        ' the server returns first wins.
        If dr_Datos.HasRows Then
            dr_Datos.Read()
            Empleado = Trim(dr_Datos!id_empleado)

        End If
        dr_Datos.Close()
        cmd.Dispose()
        Return Empleado
    End Function
    ''' <summary>
    ''' Counts Nom_Movimientos rows for an employee on a date in the current company, matching on
    ''' the column empleado and the full date value with no hour condition. An error shows a message
    ''' and returns 0.
    ''' </summary>
    Public Function ChecaExisteRegistroAsistenciaChecador(ByVal VarEmpleado As String,
                                                 ByVal VarFecha_y_Hora As String) As Integer
        On Error GoTo Err_ChecaExisteRegistro
        Dim VL_Sql As String
        Dim Cuantos As Integer
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select CoalEsce(Count(*),0) "
        VL_Sql = VL_Sql & " From   Nom_Movimientos  "
        VL_Sql = VL_Sql & " Where  empleado    = @empleado       "
        VL_Sql = VL_Sql & " And    fecha       = @fecha   "
        VL_Sql = VL_Sql & " And    id_empresa = @id_empresa "
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@empleado", Trim(VarEmpleado))
        cmd.Parameters.AddWithValue("@fecha", Trim(VarFecha_y_Hora))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))

        Cuantos = cmd.ExecuteScalar
        cmd.Dispose()
        Return Cuantos
Err_ChecaExisteRegistro:
        Cuantos = 0
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( ChecaExisteRegistro )")
        Return Cuantos
    End Function
    ''' <summary>
    ''' Counts attendance rows matching employee, date and hour exactly in the current company, so
    ''' callers can skip a punch already stored. Unlike ChecaExisteRegistroAsistenciaChecador, an
    ''' error returns -1, which lets the caller tell a failed check from "not found" (0).
    ''' </summary>
    Public Function ChecaExisteRegistro(ByVal VarEmpleado As String,
                                        ByVal VarFecha As String,
                                        ByVal VarHora As String) As Integer
        On Error GoTo Err_ChecaExisteRegistro
        Dim VL_Sql As String
        Dim Cuantos As Integer
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select CoalEsce(Count(*),0)    "
        VL_Sql = VL_Sql & " From   Nom_Movimientos     "
        VL_Sql = VL_Sql & " Where  id_empleado = @id_empleado"
        VL_Sql = VL_Sql & " And    fecha    = @fecha   "
        VL_Sql = VL_Sql & " And    hora     = @hora    "
        VL_Sql = VL_Sql & " And    id_empresa = @id_empresa "
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        cmd.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        cmd.Parameters.AddWithValue("@hora", Trim(VarHora))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))

        Cuantos = cmd.ExecuteScalar
        cmd.Dispose()
        Return Cuantos
Err_ChecaExisteRegistro:
        Cuantos = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al checar si existe el registro de asistencia")
        Return Cuantos

    End Function
    ''' <summary>
    ''' Deletes the employee's rows for one date whose hora holds the marker text 'Anti' or 'Asist'
    ''' rather than a clock time, leaving real punches alone. Returns True whether zero or many rows
    ''' were deleted; on error it shows a message and returns False, and the caller decides whether
    ''' to roll back TransaSql.
    ''' </summary>
    Public Function EliminaAntiAsistEmpleado(ByVal VarEmpleado As String,
                                             ByVal VarFecha As String,
                                             ByVal TransaSql As SqlTransaction) As Boolean

        On Error GoTo Err_EliminaAntiAsistEmpleado
        Dim VL_Sql As String

        VL_Sql = ""
        VL_Sql = VL_Sql & " Delete from Nom_Movimientos                "
        VL_Sql = VL_Sql & " Where  id_empleado = @id_empleado  "
        VL_Sql = VL_Sql & " And    fecha    = @fecha     "
        VL_Sql = VL_Sql & " And    hora  in ('Anti','Asist')               "
        VL_Sql = VL_Sql & " And    id_empresa = @id_empresa"
        ' The command must carry TransaSql because SqlClient rejects a command on a connection
        ' with a pending transaction unless it is enlisted in that transaction.
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer, TransaSql)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        cmd.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Return True
Err_EliminaAntiAsistEmpleado:
        EliminaAntiAsistEmpleado = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( EliminaAntiAsistEmpleado )")
        Exit Function
    End Function
    ''' <summary>
    ''' Builds an SQL fragment from the departments selected in a ListBox, keeping the first two
    ''' characters of each item as the code. For selected items "03 - VENTAS" and "11 - CAMPO" the
    ''' result is " And ne.cve_depto in ( '03','11')". With no selection it returns "", so callers
    ''' can always append it. The fragment refers to the alias ne, so the caller's query must alias
    ''' its employee table that way.
    ''' </summary>
    Public Function Crear_filtro_nominas_departamentos(ByVal LstDeptos As ListBox) As String
        Dim Depto As String
        Dim Filtro As String
        Dim Scadena As String
        Filtro = ""
        Scadena = " And ne.cve_depto in ( "

        For Each Depto In LstDeptos.SelectedItems
            ' Mid(…, 1, 2) assumes two-character codes at the start of the item, matching the
            ' "code - description" text Rellenar_lista_nominas_departamentos writes by default.
            Filtro = Filtro & "'" & Mid(Depto.ToString, 1, 2) & "',"
        Next
        If Len(Filtro) >= 1 Then
            ' Drops the trailing comma and closes the parenthesis, e.g. "'03','11'," becomes
            ' "'03','11')".
            Filtro = Mid(Filtro, 1, Len(Filtro) - 1) & ")"
            Scadena = Scadena & Filtro
            Crear_filtro_nominas_departamentos = Scadena
        Else
            Crear_filtro_nominas_departamentos = ""
        End If
    End Function
    Public Sub Rellenar_lista_nominas_departamentos(ByVal Combo As Object,
                                                    ByVal Periodicidad As String,
                                                    Optional ByVal Estilo As String = "")
        On Error GoTo Err_Rellenar_lista_nominas_departamentos
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select "
        VL_Sql = VL_Sql & " nd.cve_depto,   "
        VL_Sql = VL_Sql & " nd.descripcion          "
        VL_Sql = VL_Sql & " From  Nom_Departamentos nd  "
        VL_Sql = VL_Sql & " Where nd.estatus = 'ACTIVO'     "
        If Trim(Periodicidad) <> "" And Trim(Periodicidad) <> "TODOS" And Trim(Periodicidad) <> "TODAS" Then
            VL_Sql = VL_Sql & " And nd.frecuencia_pago = @frecuencia_pago "
        End If
        VL_Sql = VL_Sql & " Order By nd.cve_depto        "

        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        ' The parameter is added even when the filter clause was left out; SQL Server accepts a
        ' declared parameter that the statement does not use.
        cmd.Parameters.AddWithValue("@frecuencia_pago", Trim(Periodicidad))
        Dim dr_deptos As SqlDataReader
        dr_deptos = cmd.ExecuteReader
        ' Clearing before reading keeps repeated calls from piling up duplicate entries.
        Combo.Items.Clear()

        If dr_deptos.HasRows Then
            While dr_deptos.Read
                If Trim(UCase(Estilo)) = "DESCRIPCION" Then
                    Combo.Items.Add(Trim(dr_deptos!descripcion))
                Else
                    Combo.Items.Add(Trim(dr_deptos!cve_depto) & " - " & Trim(dr_deptos!descripcion))
                End If

            End While
        End If
        dr_deptos.Close()
        cmd.Dispose()
        Exit Sub
Err_Rellenar_lista_nominas_departamentos:
        ' Closes a reader left open by the error, since an open reader on the shared connection
        ' blocks further commands on it unless multiple active result sets are enabled.
        If dr_deptos IsNot Nothing AndAlso Not dr_deptos.IsClosed Then dr_deptos.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los departamentos de la nomina")
    End Sub
    Public Sub CargaPuestosNomina(ByVal Combo As ComboBox, Optional ByVal Cve_Depto As String = "", Optional ByVal Todos As Boolean = False)
        On Error GoTo Err_CargaPuestosNomina
        Dim Sql As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Sql = ""
        Sql = Sql & " Select id_puesto, descripcion"
        Sql = Sql & " From Nom_Puestos "
        Sql = Sql & " Where Estatus = 'ACTIVO'"
        If Len(Trim(Cve_Depto)) > 0 Then
            Sql = Sql & " And  Cve_Depto = @cve_depto"
        End If
        Sql = Sql & " Order By id_puesto "
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        ' If(Cve_Depto, "") replaces Nothing with an empty string so the parameter always carries
        ' a value.
        cmd.Parameters.AddWithValue("@cve_depto", If(Cve_Depto, ""))
        da = New SqlDataAdapter(cmd)
        ds = New DataSet
        da.Fill(ds)
        If Todos Then
            ds.Tables(0).Rows.Add(0, "TODOS")
        End If
        Combo.DataSource = ds.Tables(0)
        ' A column's Caption defaults to its name, so DisplayMember becomes descripcion and
        ' ValueMember becomes id_puesto.
        Combo.DisplayMember = ds.Tables(0).Columns(1).Caption.ToString
        Combo.ValueMember = ds.Tables(0).Columns(0).Caption.ToString.Trim
        If Todos Then
            Combo.SelectedValue = 0
        End If
        cmd = Nothing
        Exit Sub
Err_CargaPuestosNomina:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error (CargaPuestosNomina)")
    End Sub
    ''' <summary>
    ''' Lists an employee's ACTIVE vacation periods that still have at least one day left, newest
    ''' years first, and copies the paid, taken and remaining days of the first period into the
    ''' three text boxes. Remaining days are dias minus the VACACIONES days paid through payroll for
    ''' that movement minus the Nom_Movimientos rows marked hora 'Vaca' for it: with 12 days, 4 paid
    ''' and 3 taken, 5 remain and the period is listed; with 12, 6 and 6 it is left out. When no
    ''' period qualifies the list is cleared, but the text boxes keep their previous contents.
    ''' </summary>
    Public Sub Rellenar_lista_periodos_vacacionales_empleado(ByVal Combo As Object,
                                                             ByVal TxtPag As TextBox,
                                                             ByVal TxtTom As TextBox, ByVal TxtRes As TextBox,
                                                             ByVal VarEmpleado As String)
        On Error GoTo Err_Rellenar_lista_periodos_vacacionales_empleado
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select             "
        VL_Sql = VL_Sql & " npv.movimiento,    "
        VL_Sql = VL_Sql & " npv.fecha_inicial, "
        VL_Sql = VL_Sql & " npv.fecha_final,   "
        VL_Sql = VL_Sql & " npv.años,          "
        VL_Sql = VL_Sql & " npv.dias,          "
        VL_Sql = VL_Sql & " (Select CoalEsce(Sum(dias_pago),0)     "
        VL_Sql = VL_Sql & " From   Nom_Movimientos_Nomina nmn  "
        VL_Sql = VL_Sql & " Where  nmn.id_empleado = npv.id_empleado     "
        VL_Sql = VL_Sql & " And    nmn.concepto ='VACACIONES'      "
        VL_Sql = VL_Sql & " And    nmn.movimiento = npv.movimiento) As dias_pagados,   "
        VL_Sql = VL_Sql & " (Select Coalesce(Count(*),0) As Dias   "
        VL_Sql = VL_Sql & " From   Nom_Movimientos nm          "
        VL_Sql = VL_Sql & " Where  nm.movimiento = npv.movimiento  "
        VL_Sql = VL_Sql & " And    nm.hora = 'Vaca') As dias_tomados,                  "
        VL_Sql = VL_Sql & " Dias - "
        VL_Sql = VL_Sql & " ((Select CoalEsce(Sum(dias_pago),0)    "
        VL_Sql = VL_Sql & " From   Nom_Movimientos_Nomina nmn  "
        VL_Sql = VL_Sql & " Where  nmn.id_empleado = npv.id_empleado "
        VL_Sql = VL_Sql & " And    nmn.concepto    = 'VACACIONES'  "
        VL_Sql = VL_Sql & " And    nmn.movimiento  = npv.movimiento) +                 "
        VL_Sql = VL_Sql & " (Select Coalesce(Count(*),0) As dias   "
        VL_Sql = VL_Sql & " From   Nom_Movimientos nm          "
        VL_Sql = VL_Sql & " Where  nm.movimiento = npv.movimiento  "
        VL_Sql = VL_Sql & " And    nm.hora  = 'Vaca')) As dias_restantes               "
        VL_Sql = VL_Sql & " From   Nom_Pagos_Vacaciones npv,   "
        VL_Sql = VL_Sql & "        Nom_Empleados ne            "
        VL_Sql = VL_Sql & " Where  npv.id_empleado = ne.id_empleado "
        VL_Sql = VL_Sql & " And    npv.id_empleado = @id_empleado          "
        ' The remaining-days expression is repeated in full because SQL Server cannot use a
        ' select-list alias such as dias_restantes in the WHERE clause.
        VL_Sql = VL_Sql & " And dias -  "
        VL_Sql = VL_Sql & " ((Select CoalEsce(Sum(dias_pago),0)    "
        VL_Sql = VL_Sql & " From  Nom_Movimientos_Nomina nmn   "
        VL_Sql = VL_Sql & " Where nmn.id_empleado  = npv.id_empleado    "
        VL_Sql = VL_Sql & " And   nmn.concepto   = 'VACACIONES'    "
        VL_Sql = VL_Sql & " And   nmn.movimiento = npv.movimiento) +                   "
        VL_Sql = VL_Sql & " (Select COUNT(*) As Dias               "
        VL_Sql = VL_Sql & " From   Nom_Movimientos nm          "
        VL_Sql = VL_Sql & " Where  nm.movimiento = npv.movimiento  "
        VL_Sql = VL_Sql & " And    hora  = 'Vaca')) >= 1           "
        VL_Sql = VL_Sql & " And    npv.estatus = 'ACTIVO'          "
        VL_Sql = VL_Sql & " Order By npv.años Desc                 "


        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        Dim dr_deptos As SqlDataReader
        dr_deptos = cmd.ExecuteReader
        Combo.Items.Clear()
        Dim PrimeraVez As Boolean = True
        If dr_deptos.HasRows Then
            While dr_deptos.Read
                ' Each entry starts with the movement key followed by a bracketed summary of start
                ' and end dates (dd-MM-yyyy), years, days, taken, paid and remaining.
                Combo.Items.Add(Trim(dr_deptos!movimiento) & "     [F_Ini (" & Format(dr_deptos!fecha_inicial, "dd-MM-yyyy") & ")F_Fin (" & Format(dr_deptos!fecha_final, "dd-MM-yyyy") & ")Años (" & Trim(dr_deptos!años) & ")Dias (" & Trim(dr_deptos!dias) & ")DTra (" & Trim(dr_deptos!dias_tomados) & ")DPag (" & Trim(dr_deptos!dias_pagados) & ")DRes (" & Trim(dr_deptos!dias_restantes) & ")]")
                ' Only the first row, which has the highest años because of the ORDER BY, fills
                ' the text boxes.
                If PrimeraVez Then
                    TxtPag.Text = Trim(dr_deptos!dias_pagados)
                    TxtTom.Text = Trim(dr_deptos!dias_tomados)
                    TxtRes.Text = Trim(dr_deptos!dias_restantes)
                End If
                PrimeraVez = False
            End While

        End If
        dr_deptos.Close()
        cmd.Dispose()
        Exit Sub
Err_Rellenar_lista_periodos_vacacionales_empleado:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar los periodos de vacaciones abiertos del empleado")
    End Sub

    ''' <summary>
    ''' Summarises an employee's attendance in the current company as the first date, last date and
    ''' number of distinct dates. An aggregate query always returns one row, so the registros count
    ''' (not HasRows) decides between "Empleado sin registros" and the summary. With no error
    ''' handler, database errors reach the caller.
    ''' </summary>
    Public Function BuscaFechasEmpleado(ByVal CveEmpleado As String) As String
        Dim Cadena As String
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select Count (Distinct fecha) As registros,    "
        VL_Sql = VL_Sql & " Min    (fecha) As primera,  "
        VL_Sql = VL_Sql & " Max    (fecha) As ultima    "
        VL_Sql = VL_Sql & " From   Nom_Movimientos  "
        VL_Sql = VL_Sql & " Where  id_empleado= @id_empleado  "
        VL_Sql = VL_Sql & " And    id_empresa = @id_empresa"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empleado", Trim(CveEmpleado))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        Dim dr_fechas As SqlDataReader
        dr_fechas = cmd.ExecuteReader
        Cadena = "Empleado sin registros"
        If dr_fechas.HasRows Then
            dr_fechas.Read()
            If CInt(dr_fechas!registros) >= 1 Then
                ' Result looks like "1er: dd/MM/yyyy, Ult: dd/MM/yyyy" then a carriage return
                ' (Chr(13) only, no line feed) and " Dias: 3" for three distinct dates.
                Cadena = "1er: " & Format(dr_fechas!primera, "dd/MM/yyyy") & ", Ult: " & Format(dr_fechas!ultima, "dd/MM/yyyy") & Chr(13) & " Dias: " & Trim(dr_fechas!registros)
            End If
        End If
        dr_fechas.Close()
        cmd.Dispose()

        Return Cadena
    End Function
    ''' <summary>
    ''' Adds whole days to a date through DateAdd; a negative Dias moves the date backwards.
    ''' </summary>
    Public Function Funcion_Incrementa_fecha(ByVal Fecha As Date, ByVal Dias As Integer) As Date
        Dim Fec As Date
        Fec = DateAdd(DateInterval.Day, Dias, Fecha)
        Return Fec
    End Function
    ''' <summary>
    ''' Returns an amount that is either given directly or looked up by key. A numeric Valor such as
    ''' "150.5" is returned as 150.5 with no query; otherwise the importe of the first row in Tabla
    ''' where Campo equals Valor for the current company is returned, or 0 when no row matches.
    ''' Tabla and Campo are placed into the SQL text as given, so callers must pass actual table and
    ''' column names.
    ''' </summary>
    Public Function Regresa_importe_nominas(ByVal Tabla As String,
                                            ByVal Campo As String,
                                            ByVal Valor As String,
                                            Optional ByVal Transa As SqlTransaction = Nothing) As Double
        Dim VL_Sql As String
        If IsNumeric(Valor) Then
            Regresa_importe_nominas = CDbl(Valor)
            Exit Function

        End If
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select importe From " & Tabla & " Where " & Campo & " = @valor And id_empresa = @id_empresa"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@valor", If(Valor, ""))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        ' Attaching the caller's transaction lets the lookup run on the shared connection while
        ' that transaction is pending.
        If Not IsNothing(Transa) Then
            cmd.Transaction = Transa
        End If
        Dim dr_Datos As SqlDataReader
        dr_Datos = cmd.ExecuteReader
        Regresa_importe_nominas = 0.0R
        If dr_Datos.HasRows Then
            dr_Datos.Read()
            Regresa_importe_nominas = CDbl(Trim(dr_Datos!importe))
        End If
        dr_Datos.Close()
        cmd.Dispose()
    End Function
    ''' <summary>
    ''' Loads one employee who has an active relation (Estatus=1) to the current company in
    ''' Nom_Rel_Emp_Emp and copies the data into the glb_* fields. It returns the trimmed name, "NO
    ''' LOCALIZADO" when no row matches, or "EMPLEADO INACTIVO" when VerificarEstatus is True and
    ''' the status is not ACTIVO. With VerificarEstatus False, inactive employees load like active
    ''' ones. Missing position or department descriptions come back as SIN_PUESTO or SIN_DEPTO, and
    ''' a missing hire date is replaced by a fixed early date.
    ''' </summary>
    Public Function Traer_datos_nominas_empleado(ByVal VarEmpleado As String, Optional ByVal VerificarEstatus As Boolean = True) As String
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select           "
        VL_Sql = VL_Sql & " ne.id_empleado, ne.id_puesto, "
        VL_Sql = VL_Sql & " Coalesce((Select descripcion From Nom_Puestos np where np.id_puesto=ne.id_puesto),'SIN_PUESTO') Puesto,"
        VL_Sql = VL_Sql & " ne.id_puesto,       "
        VL_Sql = VL_Sql & " ne.nombre,       "
        VL_Sql = VL_Sql & " ne.estatus,      "
        VL_Sql = VL_Sql & " R.id_empresa,   "
        VL_Sql = VL_Sql & " ne.id_sucursal,  "
        VL_Sql = VL_Sql & " ne.cve_depto, "
        VL_Sql = VL_Sql & " Coalesce((Select descripcion From Nom_Departamentos nd where nd.cve_depto=ne.cve_depto),'SIN_DEPTO') departamento,"
        VL_Sql = VL_Sql & " ne.tipo,         "
        VL_Sql = VL_Sql & " ne.SueldoReal,       "
        VL_Sql = VL_Sql & " Coalesce(fechaingreso,'01/01/1900') fechaingreso   "
        VL_Sql = VL_Sql & " From   Nom_Empleados ne    "
        VL_Sql = VL_Sql & " Inner Join Nom_Rel_Emp_Emp r on   ne.id_empleado=r.id_empleado  "
        VL_Sql = VL_Sql & " and  r.id_empresa = @id_empresa and r.Estatus=1"
        VL_Sql = VL_Sql & " Where  ne.id_empleado = @id_empleado"
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        Dim dr_Datos As SqlDataReader
        dr_Datos = cmd.ExecuteReader
        Traer_datos_nominas_empleado = "NO LOCALIZADO"
        If dr_Datos.HasRows Then
            dr_Datos.Read()
            ' Only the exact trimmed text ACTIVO counts as active; any other status goes to the
            ' inactive branch.
            If VerificarEstatus Then
                If Trim(dr_Datos!estatus) = "ACTIVO" Then
                    Glb_Nombre_Empleado = Trim(dr_Datos!nombre)
                    glb_estatus_empleado = Trim(dr_Datos!estatus)

                    glb_departamento_empleado = dr_Datos!cve_depto
                    glb_nombre_departamento_empleado = dr_Datos!departamento
                    glb_tipo_empleado = Trim(dr_Datos!tipo)
                    glb_id_empresa_empleado = Trim(dr_Datos!id_empresa)
                    glb_id_sucursal_empleado = Trim(dr_Datos!id_sucursal)
                    glb_id_puesto_empleado = Trim(dr_Datos!id_puesto)
                    glb_puesto_empleado = Trim(dr_Datos!puesto)
                    glb_fecha_ingreso_empleado = Format(dr_Datos!FechaIngreso, "dd/MM/yyyy")
                    glb_SueldoReal_empleado = CDbl(Trim(dr_Datos!SueldoReal))
                    Traer_datos_nominas_empleado = Trim(dr_Datos!nombre)
                    ' The reader is closed on every path before returning, so the shared
                    ' connection is free for the caller's next command.
                    dr_Datos.Close()
                    cmd.Dispose()
                    Exit Function
                Else
                    ' The inactive branch blanks the fields, marks the position as -1, sets the
                    ' hire date to today and the salary to 0, so callers cannot pick up a previous
                    ' employee's data.
                    Traer_datos_nominas_empleado = "EMPLEADO INACTIVO"
                    Glb_Nombre_Empleado = ""
                    glb_estatus_empleado = ""
                    glb_departamento_empleado = ""
                    glb_nombre_departamento_empleado = ""
                    glb_tipo_empleado = ""
                    glb_id_empresa_empleado = ""
                    glb_id_sucursal_empleado = ""
                    glb_id_puesto_empleado = -1
                    glb_puesto_empleado = ""
                    glb_fecha_ingreso_empleado = Format(Date.Today, "dd/MM/yyyy")
                    ' The name is put back after blanking so the message below can show it; the
                    ' message also uses glb_empleado, which the caller must have set.
                    Glb_Nombre_Empleado = Trim(dr_Datos!nombre)
                    glb_SueldoReal_empleado = 0.0R
                    ' The reader is closed before the modal message box so the shared connection
                    ' is not held while the dialog waits.
                    dr_Datos.Close()
                    cmd.Dispose()
                    MsgBox("El empleado : " & Trim(glb_empleado) & " - " & Trim(Glb_Nombre_Empleado) & Chr(13) & "no presenta un estatus ACTIVO, no es posible registrar el movimiento", MsgBoxStyle.Critical, "El empleado presenta un estatus INACTIVO")
                    Exit Function
                End If
            Else
                Glb_Nombre_Empleado = Trim(dr_Datos!nombre)
                glb_estatus_empleado = Trim(dr_Datos!estatus)
                glb_departamento_empleado = Trim(dr_Datos!cve_depto)

                glb_nombre_departamento_empleado = dr_Datos!departamento

                glb_tipo_empleado = Trim(dr_Datos!tipo)
                glb_id_empresa_empleado = Trim(dr_Datos!id_empresa)
                glb_id_sucursal_empleado = Trim(dr_Datos!id_sucursal)
                glb_id_puesto_empleado = Trim(dr_Datos!id_puesto)
                glb_puesto_empleado = Trim(dr_Datos!puesto)
                glb_fecha_ingreso_empleado = Format(dr_Datos!FechaIngreso, "dd/MM/yyyy")
                glb_SueldoReal_empleado = CDbl(Trim(dr_Datos!SueldoReal))
                Traer_datos_nominas_empleado = Trim(dr_Datos!nombre)
                dr_Datos.Close()
                cmd.Dispose()
            End If
        Else
            ' When no row matches, the fields are blanked as for an inactive employee, except that
            ' the hire date becomes "" instead of today.
            Glb_Nombre_Empleado = ""
            glb_estatus_empleado = ""
            glb_departamento_empleado = ""

            glb_nombre_departamento_empleado = ""
            glb_id_empresa_empleado = ""
            glb_id_sucursal_empleado = ""
            glb_tipo_empleado = ""
            glb_id_puesto_empleado = -1
            glb_puesto_empleado = ""
            glb_fecha_ingreso_empleado = ""
            glb_SueldoReal_empleado = 0.0R
            dr_Datos.Close()
            cmd.Dispose()

        End If
    End Function
    ''' <summary>
    ''' Produces text exactly Tamano characters long for fixed-width output: it cuts the input to
    ''' Tamano, turns punctuation into spaces, maps accented vowels and Ñ to plain capitals,
    ''' uppercases, then pads with spaces. Formato("Peña, José", 12) gives "PENA  JOSE  ": the comma
    ''' becomes a space, ñ becomes N, é becomes E, and two spaces pad 10 characters to 12. If
    ''' anything fails, Tamano spaces are returned.
    ''' </summary>
    Public Function Formato(ByVal Cadena As String, ByVal Tamano As Long) As String
        On Error GoTo Error_Formateo
        Dim Texto As String
        Dim Cont As Integer
        ' Cutting first and replacing one character for one keeps the length at most Tamano, so
        ' the padding count below is never negative.
        Texto = Mid(Cadena, 1, Tamano)
        Texto = Replace(Texto, "(", " ")
        Texto = Replace(Texto, ")", " ")
        Texto = Replace(Texto, ".", " ")
        Texto = Replace(Texto, ",", " ")
        Texto = Replace(Texto, "°", " ")
        Texto = Replace(Texto, "'", " ")
        Texto = Replace(Texto, "!", " ")
        Texto = Replace(Texto, "#", " ")
        Texto = Replace(Texto, "%", " ")
        Texto = Replace(Texto, "=", " ")
        Texto = Replace(Texto, "?", " ")
        Texto = Replace(Texto, "¡", " ")
        Texto = Replace(Texto, "¿", " ")
        Texto = Replace(Texto, "*", " ")
        Texto = Replace(Texto, "{", " ")
        Texto = Replace(Texto, "}", " ")
        Texto = Replace(Texto, "[", " ")
        Texto = Replace(Texto, "]", " ")
        Texto = Replace(Texto, ">", " ")
        Texto = Replace(Texto, "<", " ")
        Texto = Replace(Texto, ";", " ")
        Texto = Replace(Texto, ":", " ")
        Texto = Replace(Texto, "+", " ")
        Texto = Replace(Texto, "&", " ")
        Texto = Replace(Texto, "|", " ")

        Texto = Replace(Texto, "Ñ", "N")
        Texto = Replace(Texto, "ñ", "N")
        Texto = Replace(Texto, "á", "A")
        Texto = Replace(Texto, "é", "E")
        Texto = Replace(Texto, "í", "I")
        Texto = Replace(Texto, "ó", "O")
        Texto = Replace(Texto, "ú", "U")
        Texto = Replace(Texto, "Á", "A")
        Texto = Replace(Texto, "É", "E")
        Texto = Replace(Texto, "Í", "I")
        Texto = Replace(Texto, "Ó", "O")
        Texto = Replace(Texto, "Ú", "U")
        Texto = Replace(Texto, "ü", "U")
        Texto = Replace(Texto, "ö", "O")

        Texto = UCase(Texto)


        ' Character codes 33 to 47 also cover symbols not listed above, such as the double quote,
        ' $, hyphen and slash, which all become spaces.
        For Cont = 33 To 47
            Texto = Replace(Texto, Chr(Cont), " ")
        Next Cont
        ' Codes 123 upward cover the braces, | and ~ and any remaining characters the Chr function
        ' returns for that range, so accented letters without a mapping above also become spaces.
        For Cont = 123 To 255
            Texto = Replace(Texto, Chr(Cont), " ")
        Next Cont
        ' An empty input returns Tamano spaces, since the whole width is padding.
        Return NZ(Texto, " ") & Space(CInt(Tamano - Len(NZ(Texto, " "))))
Salir_Formateo:
        Exit Function
Error_Formateo:
        ' The handler sets the return value to blanks and resumes at the exit label, so errors
        ' never reach the caller.
        Formato = Space(CInt(Tamano))
        Resume Salir_Formateo
    End Function
    ''' <summary>
    ''' Returns Def only for a database null (DBNull) or on an error; Nothing and empty strings pass
    ''' through unchanged.
    ''' </summary>
    Public Function NZ(ByVal Dato As Object, ByVal Def As Object) As Object
        On Error GoTo ErrorNZ
        If IsDBNull(Dato) Then
            Return Def
        Else
            Return Dato
        End If
ErrorNZ:
        Return Def
    End Function
    ''' <summary>
    ''' Maps a three-digit bank code, after trimming and uppercasing, to a label that starts with
    ''' the code followed by the bank name. Codes must be zero-padded: "12" does not match "012".
    ''' Unknown codes return just "000", with no name attached.
    ''' </summary>
    Public Function Funcion_nombre_banco_cuenta_clabe(ByVal ClaveBanco As String) As String

        Select Case Trim(UCase(ClaveBanco))
            Case "001"
                Funcion_nombre_banco_cuenta_clabe = "001 BANCO DE MEXICO"
            Case "002"
                Funcion_nombre_banco_cuenta_clabe = "002 BANCO NACIONAL DE MEXICO"
            Case "012"
                Funcion_nombre_banco_cuenta_clabe = "012 BBVA BANCOMER"
            Case "014"
                Funcion_nombre_banco_cuenta_clabe = "014 SANTANDER"
            Case "021"
                Funcion_nombre_banco_cuenta_clabe = "021 HSBC"
            Case "030"
                Funcion_nombre_banco_cuenta_clabe = "030 BANCO DEL BAJIO"
            Case "044"
                Funcion_nombre_banco_cuenta_clabe = "044 SCOTIABANK INVERLAT"
            Case "058"
                Funcion_nombre_banco_cuenta_clabe = "058 BANCO REGIONAL DE MONTERREY"
            Case "072"
                Funcion_nombre_banco_cuenta_clabe = "072 BANORTE"
            Case Else
                Funcion_nombre_banco_cuenta_clabe = "000"
        End Select
    End Function
    ''' <summary>
    ''' Summarises a loan's payroll entries for an employee and movement in the current company:
    ''' number of entries, earliest fechaini, latest fechafin and total importe. With zero entries
    ''' it returns "Prestamo no Localizado"; otherwise a multi-line text separated by carriage
    ''' returns with the total in two decimals.
    ''' </summary>
    Public Function BuscaFechasPrestamo(ByVal CveEmpleado As String,
                                        ByVal Movto As String) As String
        Dim Cadena As String
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Select Count(*)As Pagos,   "
        VL_Sql = VL_Sql & " Min (fechaini) As Primera, "
        VL_Sql = VL_Sql & " Max (fechafin) As Ultima,  "
        VL_Sql = VL_Sql & " CoalEsce(Sum(importe),0) As Total "
        VL_Sql = VL_Sql & " From  Nom_Movimientos_Nomina  "
        VL_Sql = VL_Sql & " Where id_empresa = @id_empresa "
        VL_Sql = VL_Sql & " and id_empleado = @cve_empleado "
        VL_Sql = VL_Sql & " And   movimiento   = @movimiento       "
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer)
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@cve_empleado", Trim(CveEmpleado))
        cmd.Parameters.AddWithValue("@movimiento", Trim(Movto))
        Dim dr_fechas As SqlDataReader
        dr_fechas = cmd.ExecuteReader
        Cadena = "Prestamo no Localizado"
        ' An aggregate query returns a single row even with no matches, so the Pagos count decides
        ' whether a loan was found.
        If dr_fechas.HasRows Then dr_fechas.Read()
        If Not dr_fechas.HasRows OrElse CInt(dr_fechas!Pagos) = 0 Then
            dr_fechas.Close()
            cmd.Dispose()
            Return Cadena
        End If
        Cadena = "Numero de Pagos    = " & Trim(dr_fechas!Pagos) & "    Total Del Prestamo = " & FormatNumber(dr_fechas!Total, 2) & Chr(13) & "Fecha de Inicio        = " & Format(dr_fechas!Primera, "dd/MM/yyyy") & Chr(13) & "Fecha de Termino    = " & Format(dr_fechas!Ultima, "")

        dr_fechas.Close()
        cmd.Dispose()
        Return Cadena
    End Function
    ''' <summary>
    ''' Inserts one Nom_Deducciones row inside the caller's transaction, using Glb_Id_Empresa for
    ''' the company. Returns the affected row count (1 on success) or -1 after a message box when
    ''' the insert fails, so the caller can roll back.
    ''' </summary>
    Public Function Inserta_nominas_deducciones(ByVal VarConcepto As String,
                                                ByVal VarEmpleado As String,
ByVal VarFecha As String,
ByVal VarDeduccion As Double,
ByVal VarMovimiento As String,
ByVal VarObservaciones As String,
ByVal VarFechaAlta As String,
ByVal VarGlb_nombre_equipo_pc As String,
ByVal VarGlb_usuario_hosting As String,
ByVal VarFum As String,
ByVal VarId_usuario As String,
ByVal Transa As SqlTransaction) As Integer
        On Error GoTo Err_Inserta_nominas_deducciones
        Dim VL_Sql As String
        VL_Sql = ""
        VL_Sql = VL_Sql & " Insert into            "
        VL_Sql = VL_Sql & " Nom_Deducciones    "
        VL_Sql = VL_Sql & " ( concepto,    "
        VL_Sql = VL_Sql & " id_empleado,      "
        VL_Sql = VL_Sql & " fecha,         "
        VL_Sql = VL_Sql & " deduccion,     "
        VL_Sql = VL_Sql & " movimiento,    "
        VL_Sql = VL_Sql & " observaciones, "
        VL_Sql = VL_Sql & " fecha_alta,    "
        VL_Sql = VL_Sql & " glb_nombre_equipo_pc,  "
        VL_Sql = VL_Sql & " id_empresa,   "
        VL_Sql = VL_Sql & " fum,           "
        VL_Sql = VL_Sql & " id_usuario )   "
        VL_Sql = VL_Sql & " Values     (   "
        VL_Sql = VL_Sql & "@concepto,        "
        VL_Sql = VL_Sql & "@id_empleado,        "
        VL_Sql = VL_Sql & "@fecha,           "
        VL_Sql = VL_Sql & "@deduccion,      "
        VL_Sql = VL_Sql & "@movimiento,      "
        VL_Sql = VL_Sql & "@observaciones,   "
        VL_Sql = VL_Sql & "@fecha_alta,       "
        VL_Sql = VL_Sql & "@nombre_equipo_pc,"
        VL_Sql = VL_Sql & "@id_empresa, "
        VL_Sql = VL_Sql & "@fum,             "
        VL_Sql = VL_Sql & "@id_usuario) "
        ' Enlisting the command in Transa is required while that transaction is pending on the
        ' shared connection, and it ties the insert to the caller's commit or rollback.
        Dim cmd As New SqlCommand(VL_Sql, Glb_cnnServer, Transa)
        cmd.Parameters.AddWithValue("@concepto", Trim(VarConcepto))
        cmd.Parameters.AddWithValue("@id_empleado", Trim(VarEmpleado))
        cmd.Parameters.AddWithValue("@fecha", Trim(VarFecha))
        cmd.Parameters.AddWithValue("@deduccion", CStr(Valor(VarDeduccion)))
        cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        cmd.Parameters.AddWithValue("@observaciones", Trim(VarObservaciones))
        cmd.Parameters.AddWithValue("@fecha_alta", Trim(VarFechaAlta))
        cmd.Parameters.AddWithValue("@nombre_equipo_pc", Trim(VarGlb_nombre_equipo_pc))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(Glb_Id_Empresa))
        cmd.Parameters.AddWithValue("@fum", Trim(VarFum))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(VarId_usuario))
        Inserta_nominas_deducciones = cmd.ExecuteNonQuery
        cmd.Dispose()
        Exit Function
Err_Inserta_nominas_deducciones:
        Inserta_nominas_deducciones = -1
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al insertar la deduccion al empleado")
        Exit Function
    End Function
    ''' <summary>
    ''' Inserts one attendance punch into Nom_Movimientos inside TransaSql. A non-numeric employee
    ''' key returns -1 before any SQL runs. Unlike the other routines, the company comes from the
    ''' VarGlb_Id_Empresa argument, and errors show no message: the result is -1 and the text goes
    ''' to glb_mensaje_error.
    ''' </summary>
    Public Function Inserta_nominas_movimientos(ByVal VarCve_empleado As String,
ByVal VarCve_fecha As String,
ByVal VarCve_Hora As String,
ByVal VarCve_fecha_y_hora As String,
ByVal VarMovimiento As String,
ByVal VarCve_checador As String,
ByVal VarBatch_Id As String,
ByVal VarGlb_nombre_equipo_pc As String,
ByVal VarGlb_Id_Empresa As String,
ByVal VarFum As String,
ByVal VarGlb_id_usuario As String,
ByVal TransaSql As SqlTransaction) As Integer
        On Error GoTo Err_Inserta_nominas_movimientos
        Dim Sql As String
        ' The numeric check lets the employee key be written into the SQL text as a bare number at
        ' the start of the VALUES list.
        If Not IsNumeric(VarCve_empleado) Then
            Return -1
        End If

        Sql = " "
        Sql = Sql & " Insert Into    "
        Sql = Sql & " Nom_Movimientos (  "
        Sql = Sql & " id_empleado,      "
        Sql = Sql & " fecha,         "
        Sql = Sql & " hora,          "
        Sql = Sql & " fecha_y_hora,  "
        Sql = Sql & " movimiento,    "
        Sql = Sql & " checador,      "
        Sql = Sql & " batch_id,      "
        Sql = Sql & " glb_nombre_equipo_pc,  "
        Sql = Sql & " id_empresa,   "
        Sql = Sql & " fum,           "
        Sql = Sql & " id_usuario  )  "
        Sql = Sql & " Values      (  "
        Sql = Sql & VarCve_empleado & ","
        Sql = Sql & "@fecha,           "
        Sql = Sql & "@hora,            "
        Sql = Sql & "@fecha_y_hora,    "
        Sql = Sql & "@movimiento,          "
        Sql = Sql & "@checador,   "
        Sql = Sql & "@batch_id,            "
        Sql = Sql & "@nombre_equipo_pc,"
        Sql = Sql & "@id_empresa ,"
        Sql = Sql & "@fum,                 "
        Sql = Sql & "@id_usuario)      "
        Dim cmd As New SqlCommand(Sql, Glb_cnnServer, TransaSql)
        cmd.Parameters.AddWithValue("@fecha", Trim(VarCve_fecha))
        cmd.Parameters.AddWithValue("@hora", Trim(VarCve_Hora))
        cmd.Parameters.AddWithValue("@fecha_y_hora", Trim(VarCve_fecha_y_hora))
        cmd.Parameters.AddWithValue("@movimiento", Trim(VarMovimiento))
        cmd.Parameters.AddWithValue("@checador", CStr(Valor_Int(VarCve_checador)))
        cmd.Parameters.AddWithValue("@batch_id", Trim(VarBatch_Id))
        cmd.Parameters.AddWithValue("@nombre_equipo_pc", Trim(VarGlb_nombre_equipo_pc))
        cmd.Parameters.AddWithValue("@id_empresa", Trim(VarGlb_Id_Empresa))
        cmd.Parameters.AddWithValue("@fum", Trim(VarFum))
        cmd.Parameters.AddWithValue("@id_usuario", Trim(VarGlb_id_usuario))
        Inserta_nominas_movimientos = cmd.ExecuteNonQuery
        cmd.Dispose()
        Exit Function
Err_Inserta_nominas_movimientos:
        Inserta_nominas_movimientos = -1
        ' Errors with Err.Number 5 also increment Glb_i_DuplicadosRegChk, so a caller inserting
        ' many punches can count such rejections and carry on.
        If Err.Number = 5 Then
            Glb_i_DuplicadosRegChk = Glb_i_DuplicadosRegChk + 1
        End If
        glb_mensaje_error = Err.Description
        Exit Function
    End Function



    '****************************************************************************************
    '******************************** SDK de los checadores electronicos ********************
    Public glb_empleado As String
    ''' <summary>
    ''' The fields below are shared state read by other code: Traer_datos_nominas_empleado
    ''' overwrites many of them on each call, so they hold data only for the last employee loaded.
    ''' </summary>
    Public glb_elimino_huella_empleado As Boolean
    Public glb_id_empresa_empleado As String
    Public glb_id_sucursal_empleado As String
    Public glb_tipo_empleado As String
    Public glb_index_huella_empleado As String
    Public glb_datos_huella_empleado As String
    Public glb_departamento_empleado As String
    Public glb_nombre_departamento_empleado As String
    ''' <summary>
    ''' -1 marks that no position was loaded, because the employee was inactive or not found.
    ''' </summary>
    Public glb_id_puesto_empleado As Integer
    Public glb_puesto_empleado As String
    Public glb_estatus_empleado As String
    ''' <summary>
    ''' Declared without a type, so it holds an Object initialised to False.
    ''' </summary>
    Public glb_modifico_nombre_empleado_checador = False
    Public glb_password_empleado As String
    ''' <summary>
    ''' Text in dd/MM/yyyy form; "" when the employee was not found and today's date when inactive.
    ''' </summary>
    Public glb_fecha_ingreso_empleado As String
    Public glb_nomEmpleadoSelmodal As String
    ''' <summary>
    ''' These three flags are declared without a type, so they are Object fields initialised to
    ''' False, one for each time-clock handle declared below.
    ''' </summary>
    Public glb_esta_conectado_el_checador = False
    Public glb_esta_conectado_el_checador_origen = False
    Public glb_esta_conectado_el_checador_destino = False
    ''' <summary>
    ''' Set from SueldoReal after trimming; 0 when the employee was inactive or not found.
    ''' </summary>
    Public glb_SueldoReal_empleado As Double

    Public glb_SDI_empleado As String
    ''' <summary>
    ''' zkemkeeper.CZKEM handles for the time clocks: one general handle plus separate origin and
    ''' destination handles, so two clocks can be open at once.
    ''' </summary>
    Public AxCZKEM1 As zkemkeeper.CZKEM
    Public AxCZKEM1_Origen As zkemkeeper.CZKEM
    Public AxCZKEM1_Destino As zkemkeeper.CZKEM


    '******************************** SDK de los checadores electronicos ********************
    '****************************************************************************************

    Public glb_accion_checadores_empleados As Integer

End Module
