' Builds payroll report data from one query, run through EstableceSql, and either shows it in a
' Crystal report or loads it into the grid of ErpNominas_Layout_Bancomer. The click handler asks
' for confirmation and calls GeneraListaRayas to fill DtrptListaRayas. It then loads a report file
' into the shared glb_objeto_reporte, binds the table, sets two formula fields and opens a
' maximized viewer form. Each generator runs the query on Glb_cnnServer, clears its target, and
' builds rows through the shared rowTemp from DT, SueldoReal, percepciones, gratificaciones,
' deducciones and pension. GeneraListaBancos and GeneraListaBancosDet both fill DtrptListaBancos,
' so whichever runs last decides what that table holds. On a runtime error each generator returns
' False and shows the error text.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

#Region "Declaraciones Globales"

#End Region

#Region "Reporte de lista de Raya"

    ''' <summary>
    ''' Nothing is built unless the user answers Yes and GeneraListaRayas returns True.
    ''' </summary>
    Private Sub BtnReporteRayas_Click(sender As Object, e As EventArgs) Handles BtnReporteRayas.Click
        Dim Respuesta As Integer = MsgBox("Deseas generar el reporte de RAYAS NORMAL del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ",
                                          MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar reporte de rayas del periodo seleccionado")

        If Respuesta = MsgBoxResult.Yes Then
            ' GeneraListaRayas returns False when the query returns no rows, and this handler then
            ' ends without a report or a message.
            If GeneraListaRayas() = True Then
                Dim DetallePeriodo As String
                DetallePeriodo = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")

                Dim DetalleReporte As String
                DetalleReporte = "Periodo semanal : " & DetallePeriodo

                ' A new ReportDocument replaces the one held in the global on every run. The
                ' viewer shown below keeps its own reference through ReportSource.
                glb_objeto_reporte = New ReportDocument

                glb_nombre_reporte_crystal = "rptListaRayas.rpt"

                'Formulas del reporte 
                Dim ObjForm As New Erp_Visor_Reportes
                'Titulo del reporte
                Dim FormTitulo As String
                FormTitulo = "REPORTE DE PERIODO SEMANAL : " & Trim(DetallePeriodo) & ", TIPO : " & Trim(CboTipoConsulta.Text) & ""

                ' The path is GlbRutaAccesoReportes, then a folder named after the application
                ' title, then the report file. This Sub has no error handler, so a failing Load
                ' raises the exception to the caller of the event.
                glb_objeto_reporte.Load(GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaRayas)
                ' Crystal formula text must be a literal, so the title is wrapped in single
                ' quotes; a single quote in either combo's text would end the literal early.
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("DetalleReporte").Text = "'" & FormTitulo & "'"
                ' Single quotes are removed from the department filter text so that it can sit
                ' inside the quoted literal, after a "( " prefix.
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("Departamentos").Text = "'" & "( " & Replace(Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                ObjForm.Visor.ReportSource = glb_objeto_reporte 'SE DEFINE EL ORIGEN DEL VISUALIZADOR DE CRYSTAL
                ObjForm.Text = "Reporte de RAYAS NORMAL por departamento"
                ObjForm.WindowState = FormWindowState.Maximized
                ObjForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills DtrptListaRayas with one row per employee. Example: DT 6 and SueldoReal 200 give
    ''' Sueldo 1,200.00. With percepciones 100, gratificaciones 50, deducciones 80 and pension 20,
    ''' Percepciones shows 150.00 and TotalaPagar 1,250.00.
    ''' </summary>
    Private Function GeneraListaRayas() As Boolean
        ' Any runtime error jumps to errores, such as a failed query or a column value that cannot
        ' be converted in the arithmetic or Trim calls.
        On Error GoTo errores

        Dim Sql As String
        Dim cmd As SqlCommand
        Dim Registros As SqlDataReader

        Dim Importe As Double
        Dim Neto As Double
        Dim DT As Integer

        Dim Parametros As New List(Of SqlParameter)
        ' EstableceSql returns the SQL text and adds its parameters to the list it is given. They
        ' are then added to the command.
        Sql = EstableceSql(Parametros)

        ' The result starts as False, so an empty result set or an early exit reports failure.
        GeneraListaRayas = False
        ' Glb_cnnServer must already be open, or ExecuteReader raises an error that is handled at
        ' errores.
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros.ToArray())
        Registros = cmd.ExecuteReader
        ' The wait cursor is set after ExecuteReader, so it covers only the reading of rows, not
        ' the query itself.
        Me.Cursor = Cursors.WaitCursor

        ' Clearing first keeps repeated runs from piling rows onto an earlier result.
        DtrptListaRayas.Rows.Clear()

        If Registros.HasRows Then
            While Registros.Read
                rowTemp = DtrptListaRayas.NewRow

                ' DT is an Integer, so a fractional value from the column is rounded by VB
                ' conversion (ties go to the even number).
                DT = Registros.Item("DT")

                Importe = DT * Registros.Item("SueldoReal")

                ' Gratificaciones add to the net here, unlike the bank lists, where they are
                ' netted back out.
                Neto = Importe + Registros.Item("percepciones") + Registros.Item("gratificaciones") - Registros.Item("deducciones") - Registros.Item("pension")

                rowTemp("Depto") = Trim(Registros.Item("cve_Depto"))
                rowTemp("Tipo") = Trim(Registros.Item("tipo"))
                rowTemp("Encargado") = Trim(Registros.Item("puesto"))
                rowTemp("SubDepto") = Trim(Registros.Item("nombre_departamentoGasto"))
                rowTemp("DescripcionDepto") = Trim(Registros.Item("nombre_departamento"))
                rowTemp("Cve_Empleado") = Trim(Registros.Item("id_empleado"))
                rowTemp("Nombre") = Trim(Registros.Item("nombre"))
                rowTemp("DiasT") = Trim(DT)
                rowTemp("CveSdi") = Trim(Registros.Item("SueldoReal"))
                ' FormatNumber returns culture-formatted text with two decimals and group
                ' separators, so the money columns hold strings, not numbers.
                rowTemp("Sueldo") = FormatNumber(Importe, 2)
                rowTemp("Percepciones") = FormatNumber(Registros.Item("percepciones") + Registros.Item("gratificaciones"), 2)
                rowTemp("Deducciones") = FormatNumber(Registros.Item("deducciones"), 2)
                rowTemp("Pension") = FormatNumber(Registros.Item("pension"), 2)
                rowTemp("TotalaPagar") = FormatNumber(Neto, 2)

                ' When unchecked, rows with DT of zero or less are left out.
                If ChkMostrarActivosSinDiasT.Checked = True Then 'Seleccionado = desplega aunque no haya laborado horas
                    DtrptListaRayas.Rows.Add(rowTemp)
                Else
                    If DT > 0 Then
                        DtrptListaRayas.Rows.Add(rowTemp)
                    End If
                End If
                '16 abril 2008 - Para que desplegara solo las personas que 
                'si trabajaron en el periodo elegido
            End While
            ' True is set whenever the query returned rows, even if the DT filter added none.
            GeneraListaRayas = True
        End If
        Me.Cursor = Cursors.Default

        ' The reader is closed before the command is disposed. The error path closes only the
        ' reader.
        Registros.Close()
        cmd.Dispose()

        Exit Function

errores:
        Me.Cursor = Cursors.Default
        ' Registros is still Nothing if the error came before ExecuteReader, hence the check.
        If Not Registros Is Nothing Then Registros.Close()
        GeneraListaRayas = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaRayas )")
    End Function

    ''' <summary>
    ''' Bank list without a deductions column. Importe is DT·SueldoReal + percepciones − deducciones
    ''' − gratificaciones − pension, and Neto adds gratificaciones back. With the numbers 6, 200,
    ''' 100, 50, 80 and 20, Sueldo is 1,150.00, Percepciones 50.00 and TotalaPagar 1,200.00.
    ''' </summary>
    Private Function GeneraListaBancos() As Boolean
        On Error GoTo errores

        Dim Sql As String
        Dim cmd As SqlCommand
        Dim Registros As SqlDataReader

        Dim Importe As Double
        Dim Neto As Double
        Dim DT As Integer

        Dim Parametros As New List(Of SqlParameter)
        Sql = EstableceSql(Parametros)

        GeneraListaBancos = False
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros.ToArray())
        Registros = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' This is the same table GeneraListaBancosDet fills.
        DtrptListaBancos.Rows.Clear()

        If Registros.HasRows Then
            While Registros.Read
                rowTemp = DtrptListaBancos.NewRow

                DT = Registros.Item("DT")

                Importe = (DT * Registros.Item("SueldoReal")) + Registros.Item("percepciones") - Registros.Item("deducciones") - Registros.Item("gratificaciones") - Registros.Item("pension")
                Dim Gratificaciones As Double = Registros.Item("gratificaciones")
                Neto = Importe + Gratificaciones

                rowTemp("Cve_Empleado") = Trim(Registros.Item("id_empleado"))
                rowTemp("Nombre") = Trim(Registros.Item("nombre"))
                rowTemp("Tipo") = Trim(Registros.Item("tipo"))
                rowTemp("Tarjeta") = Trim(Registros.Item("tarjeta"))
                rowTemp("Sueldo") = FormatNumber(Importe, 2)
                rowTemp("Percepciones") = FormatNumber(Gratificaciones, 2)
                rowTemp("TotalaPagar") = FormatNumber(Neto, 2)
                rowTemp("Depto") = Trim(Registros.Item("cve_depto"))
                rowTemp("DescripcionDepto") = Trim(Registros.Item("nombre_departamento"))

                Dim TieneTarjeta As String
                ' A card value that is empty or only spaces counts as SIN TARJETA.
                If Len(Trim(Registros.Item("Tarjeta"))) >= 1 Then
                    TieneTarjeta = "CON TARJETA"
                Else
                    TieneTarjeta = "SIN TARJETA"
                End If

                rowTemp("TieneTarjeta") = Trim(TieneTarjeta)

                Dim Banco As String
                ' The bank comes from the first character of the trimmed card. An empty card makes
                ' Mid return an empty string, which falls to SIN BANCO like any unlisted letter.
                Select Case Mid(Trim(Registros.Item("Tarjeta")), 1, 1)
                    Case "B"
                        Banco = "BANCOMER"

                    Case "I"
                        Banco = "INVERLAT"

                    Case "H"
                        Banco = "HSBC"

                    Case "N"
                        Banco = "BANAMEX"

                    Case Else
                        Banco = "SIN BANCO"
                End Select

                rowTemp("Banco") = Trim(Banco)

                ' Unlike the Rayas list, no checkbox applies here; only rows with DT above zero
                ' are added.
                If DT > 0 Then
                    DtrptListaBancos.Rows.Add(rowTemp)
                End If
            End While
            GeneraListaBancos = True
        End If
        Me.Cursor = Cursors.Default

        Registros.Close()
        cmd.Dispose()

        Exit Function

errores:
        Me.Cursor = Cursors.Default
        If Not Registros Is Nothing Then Registros.Close()
        GeneraListaBancos = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaBancos )")
    End Function

    ''' <summary>
    ''' Detailed bank list with Encargado and Deducciones columns. Deducciones leave Importe and are
    ''' taken from Neto instead. With 6, 200, 100, 50, 80 and 20, Sueldo is 1,230.00, Deducciones
    ''' 80.00 and TotalaPagar 1,200.00, the same total as GeneraListaBancos.
    ''' </summary>
    Private Function GeneraListaBancosDet() As Boolean
        On Error GoTo errores

        Dim Sql As String
        Dim cmd As SqlCommand
        Dim Registros As SqlDataReader

        Dim Importe As Double
        Dim Neto As Double
        Dim DT As Integer

        Dim Parametros As New List(Of SqlParameter)
        Sql = EstableceSql(Parametros)

        GeneraListaBancosDet = False
        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros.ToArray())
        Registros = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' Shares DtrptListaBancos with GeneraListaBancos, so this replaces whatever that method
        ' left there.
        DtrptListaBancos.Rows.Clear()

        If Registros.HasRows Then
            While Registros.Read
                rowTemp = DtrptListaBancos.NewRow

                DT = Registros.Item("DT")

                Importe = (DT * Registros.Item("SueldoReal")) + Registros.Item("percepciones") - Registros.Item("gratificaciones") - Registros.Item("pension")
                Dim Gratificaciones As Double = Registros.Item("gratificaciones")
                Neto = Importe + Gratificaciones - Registros.Item("deducciones")

                rowTemp("Cve_Empleado") = Trim(Registros.Item("id_empleado"))
                rowTemp("Nombre") = Trim(Registros.Item("nombre"))
                rowTemp("Encargado") = Trim(Registros.Item("puesto"))
                rowTemp("Tipo") = Trim(Registros.Item("tipo"))
                rowTemp("Tarjeta") = Trim(Registros.Item("tarjeta"))
                rowTemp("Sueldo") = FormatNumber(Importe, 2)
                rowTemp("Percepciones") = FormatNumber(Gratificaciones, 2)
                rowTemp("Deducciones") = FormatNumber(Registros.Item("deducciones"), 2)
                rowTemp("TotalaPagar") = FormatNumber(Neto, 2)
                rowTemp("Depto") = Trim(Registros.Item("cve_depto"))
                rowTemp("DescripcionDepto") = Trim(Registros.Item("nombre_departamento"))

                Dim TieneTarjeta As String
                If Len(Trim(Registros.Item("Tarjeta"))) >= 1 Then
                    TieneTarjeta = "CON TARJETA"
                Else
                    TieneTarjeta = "SIN TARJETA"
                End If

                rowTemp("TieneTarjeta") = Trim(TieneTarjeta)

                Dim Banco As String
                Select Case Mid(Trim(Registros.Item("Tarjeta")), 1, 1)
                    Case "B"
                        Banco = "BANCOMER"

                    Case "I"
                        Banco = "INVERLAT"

                    Case "H"
                        Banco = "HSBC"

                    Case "N"
                        Banco = "BANAMEX"

                    Case Else
                        Banco = "SIN BANCO"
                End Select

                rowTemp("Banco") = Trim(Banco)

                If DT > 0 Then
                    DtrptListaBancos.Rows.Add(rowTemp)
                End If
            End While
            GeneraListaBancosDet = True
        End If
        Me.Cursor = Cursors.Default

        Registros.Close()
        Registros = Nothing

        Exit Function

errores:
        Me.Cursor = Cursors.Default
        If Not Registros Is Nothing Then Registros.Close()
        Registros = Nothing
        GeneraListaBancosDet = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaBancosDet )")
    End Function

    ''' <summary>
    ''' Loads the Bancomer dispersion grid with one row per paid employee plus a final total row.
    ''' Neto is DT·SueldoReal + percepciones − deducciones − gratificaciones − pension.
    ''' </summary>
    Private Function GeneraLAYOUTNOMINABANCOMER() As Boolean

        On Error GoTo errores

        Dim Sql As String
        Dim cmd As SqlCommand
        Dim Registros As SqlDataReader

        Dim Neto As Double

        Dim DT As Integer
        Dim Secuencia_Folio As String
        Dim NumeroTarjeta As String
        Dim NumeroCuenta As String
        Dim EmpleadoNombre As String
        Dim TipoCuenta As Integer
        Dim BancoAhorro As String
        Dim TotalPago As Double

        Dim Parametros As New List(Of SqlParameter)
        Sql = EstableceSql(Parametros)

        GeneraLAYOUTNOMINABANCOMER = False

        cmd = New SqlCommand(Sql, Glb_cnnServer)
        cmd.Parameters.AddRange(Parametros.ToArray())
        Registros = cmd.ExecuteReader
        Me.Cursor = Cursors.WaitCursor

        ' glb_contador restarts at 1 and grows only when a row is added, so folios run without
        ' gaps over the exported rows.
        glb_contador = 1

        NumeroTarjeta = ""
        NumeroCuenta = ""
        EmpleadoNombre = ""
        TipoCuenta = 0
        TotalPago = 0

        ' The grid belongs to the ErpNominas_Layout_Bancomer form and is emptied before each run.
        ErpNominas_Layout_Bancomer.Grid.Rows.Clear()

        If Registros.HasRows Then
            While Registros.Read
                DT = Registros.Item("DT")
                Neto = (DT * Registros.Item("SueldoReal")) + Registros.Item("percepciones") - Registros.Item("deducciones") - Registros.Item("gratificaciones") - Registros.Item("pension")

                ' The counter is appended to a prefix that FormatoNumFolio returns for its digit
                ' count. For a counter of 12, FormatoNumFolio receives 2.
                Secuencia_Folio = FormatoNumFolio(Len(Trim(glb_contador))) & Trim(glb_contador)

                Select Case Trim(UCase(Registros.Item("tipo_pago")))
                    Case Is = "CUENTA"
                        NumeroCuenta = Trim(Registros.Item("cuenta"))
                        NumeroTarjeta = ""
                        TipoCuenta = 10 'numero de digitos para el tipo cuenta
                    Case Is = "TARJETA"
                        NumeroCuenta = Trim(Registros.Item("tarjeta"))
                        TipoCuenta = 16 'numero de digitos para el tipo cuenta
                    Case Is = "CLABE"
                        NumeroCuenta = Trim(Registros.Item("clabe"))
                        TipoCuenta = 18 'numero de digitos para el tipo cuenta
                        BancoAhorro = Funcion_nombre_banco_cuenta_clabe(Mid(Trim(Registros.Item("clabe")), 1, 3))
                    Case Else
                        NumeroCuenta = Trim(Registros.Item("cuenta"))
                        TipoCuenta = 10 'numero de digitos para el tipo cuenta

                End Select

                NumeroCuenta = Trim(Registros.Item("tarjeta"))
                TipoCuenta = 10 'numero de digitos para el tipo cuenta

                ' A row whose trimmed tarjeta is not exactly 10 characters stops the whole run,
                ' even when its DT is zero. The function then returns False, and the grid keeps
                ' the rows already added but gets no total row.
                If Len(Trim(NumeroCuenta)) <> TipoCuenta Then
                    EmpleadoNombre = Trim(Registros.Item("nombre"))
                    Registros.Close()
                    Registros = Nothing
                    cmd = Nothing
                    MsgBox("El empleado con el nombre : " & Trim(EmpleadoNombre) & "" & vbCr &
                                        "tiene asignado un numero de cuenta invalido en base al" & vbCr &
                                        "tipo de pago seleccionado para el empleado : " & vbCr &
                                        "Verifica que la informacion del tipo de cuenta y pago" & vbCr &
                                        "( CUENTA = 11 Pos, TARJETA = 16 Pos, CLABE = 18 Pos).", MsgBoxStyle.Critical,
                                        "Numero de cuenta incorrecto en base al tipo de pago")
                    Me.Cursor = Cursors.Default
                    Exit Function
                End If


                ' Only employees with DT above zero are exported and counted in TotalPago.
                If DT > 0 Then
                    Dim Gratificaciones As Double = Registros.Item("gratificaciones")
                    ' Cells follow the grid's column order: employee id, folio, sixteen spaces,
                    ' "99", account, net amount, name, then "001" twice.
                    ErpNominas_Layout_Bancomer.Grid.Rows.Add(Registros.Item("id_empleado"),
                                                          Secuencia_Folio, '2 El numero de secuencia ya con el formato definido
                                                          "                ", '3
                                                          "99", '4
                                                          Trim(NumeroCuenta), '5 Numero de tarjeta definido para depositar el sueldo
                                                          FormatNumber(Neto, 2), '6 No letras solo 12 digitos y 2 decimales
                                                          Registros.Item("nombre"), '7
                                                          "001", '8
                                                          "001") '9
                    glb_contador = glb_contador + 1
                    TotalPago = TotalPago + Neto
                End If
            End While

            ' The total row fills only the first six cells, putting the sum under the amount
            ' column. For example, nets of 1,150.00 and 900.00 give 2,050.00.
            ErpNominas_Layout_Bancomer.Grid.Rows.Add("", '1
                                                     "", '2
                                                     "", '3
                                                     "", '4
                                                     "", '5
                                                     FormatNumber(TotalPago, 2)) '6
            ' The row at Count − 1 is painted yellow so that the total stands apart from the
            ' employee rows.
            ErpNominas_Layout_Bancomer.Grid.Rows(ErpNominas_Layout_Bancomer.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

            GeneraLAYOUTNOMINABANCOMER = True
        End If
        Me.Cursor = Cursors.Default

        Registros.Close()
        cmd.Dispose()

        Exit Function

errores:
        Me.Cursor = Cursors.Default
        If Not Registros Is Nothing Then Registros.Close()
        GeneraLAYOUTNOMINABANCOMER = False
        ' Reached on any runtime error; the grid keeps whatever rows were added before the
        ' failure.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al generar el LAYOUT DE DISPERSION DE NOMINA BANCOMER")
    End Function


#End Region

End Class
