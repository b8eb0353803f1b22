' Builds payroll output from one shared employee query: a Scotiabank payment layout in a grid, two
' receipt tables, a Microsip payroll list, and Crystal Reports shown in a viewer window. Each
' builder gets its SQL text and parameters from EstableceSql, runs them on Glb_cnnServer, walks
' the reader computing per-employee amounts, and fills a DataTable or grid through the shared
' rowTemp field. A builder returns True only when the query returned rows and nothing stopped the
' pass. The button handlers ask for confirmation, call a builder, and only on True load an .rpt
' file into the global glb_objeto_reporte, bind the filled table, set formula fields and show the
' report maximized.
Imports System.Data
Imports System.Data.SqlClient
Imports misaNix.Conexiones
Imports CrystalDecisions.CrystalReports.Engine
Imports misaNix.Erp_funciones_variables_globales
Imports System.Math

Partial Public Class ErpNominas_Lista_Rayas
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

    'Generar la lista de layout para el banco Scotiabank en formato TXT para posteriormente importarlo en el Banco.
    Private Function GeneraLAYOUTNOMINASCOTIABANK() As Boolean

        ' Any runtime error jumps to Error_Renamed, which restores the cursor, closes the reader
        ' and command, and returns False. This includes a NULL in a column read into a numeric
        ' variable. The result stays False unless the query returns rows and every paid employee
        ' has an account of the right length.
        On Error GoTo Error_Renamed
        Dim Parametros As New List(Of SqlParameter)
        ' EstableceSql fills Parametros and returns the query text. The same pair feeds every
        ' builder in this file, so each output reads the same employee set.
        Dim Texto As String = EstableceSql(Parametros)
        GeneraLAYOUTNOMINASCOTIABANK = False

        Dim Cmd As New SqlCommand(Texto, Glb_cnnServer())
        Cmd.Parameters.AddRange(Parametros.ToArray())
        Dim Dr As SqlDataReader
        Dr = Cmd.ExecuteReader()

        'si se obtiene al menos un dato entonces...
        Dim tipo_cuenta As String
        Dim nombre_tipo_cuenta As String = ""
        Dim Longitud_Cuenta As String = ""
        Dim nombre_banco As String = ""
        Dim nombre_empleado As String = ""
        Dim Logitud As Integer = 0
        Dim Total_pagos As Decimal
        Me.Cursor = Cursors.WaitCursor
        ' The global counter restarts at 1, so each layout numbers its payments from one. It
        ' advances only for rows that are actually written.
        Glb_contador = 1
        Total_pagos = 0
        ' The grid belongs to the layout form and is cleared first, so a second run replaces its
        ' lines instead of appending to them.
        ErpNominas_Layout_Scotiabank.Grid.Rows.Clear()


        If Dr.HasRows Then
            Do While Dr.Read()
                Dim DiasTrabajados As Integer = Dr("DT")
                ' Net pay for the period, rounded to cents: days times SueldoReal, plus
                ' gratificaciones and percepciones, minus deducciones and pension. Example: 5 days
                ' at 200 with 100 bonus, 50 perceptions, 30 deductions and 20 pension gives 1000 +
                ' 100 + 50 - 30 - 20 = 1100.00.
                Dim SueldoSeman_Cant As Decimal = Math.Round((DiasTrabajados * Dr("SueldoReal")) + Dr("gratificaciones") + Dr("percepciones") - Dr("deducciones") - Dr("pension"), 2)
                Dim Id_Empleado = FormatoNumFolio(Len(Trim(Glb_contador))) & Trim(Glb_contador)
                ' Employees whose net pay is zero or negative are skipped without notice. They get
                ' no line and use no counter number.
                If DiasTrabajados >= 0 And SueldoSeman_Cant > 0 Then
                    Dim ImportePercepcionesGrati As Double = Dr("gratificaciones")
                    Dim GrupoDetalleBanco As Double = SueldoSeman_Cant + ImportePercepcionesGrati

                    ' The payment type picks which account column is read and the exact length it
                    ' must have. Any value other than TARJETA or CLABE is treated like CUENTA.
                    tipo_cuenta = Trim(UCase(Dr("tipo_pago")))
                    Select Case tipo_cuenta
                        Case "CUENTA"
                            Longitud_Cuenta = Trim(Dr("cuenta"))
                            Logitud = 11
                            nombre_tipo_cuenta = "1-Cuenta de CHEQUES"
                            nombre_banco = "044-Scotiabank Inverlat"
                        Case "TARJETA"
                            Longitud_Cuenta = Trim(Dr("tarjeta"))
                            Logitud = 16
                            nombre_tipo_cuenta = "3-Tarjeta de DEBITO"
                            nombre_banco = "044-Scotiabank Inverlat"
                        Case "CLABE"
                            Longitud_Cuenta = Trim(Dr("clabe"))
                            Logitud = 18
                            nombre_tipo_cuenta = "9-Cuenta de Cheques CLABE"
                            ' For CLABE, the destination bank name comes from the first three
                            ' characters of the CLABE. The other types always use the same fixed
                            ' bank name.
                            nombre_banco = Erp_Nominas.Funcion_nombre_banco_cuenta_clabe(Mid(Trim(Dr("clabe")), 1, 3))
                        Case Else
                            Longitud_Cuenta = Trim(Dr("cuenta"))
                            Logitud = 11
                            nombre_tipo_cuenta = "1-Cuenta de CHEQUES"
                            nombre_banco = "044-Scotiabank Inverlat"
                    End Select

                    ' The length is checked after trimming. One wrong account, such as a
                    ' 10-character CUENTA or a 17-character CLABE, stops the whole layout here
                    ' rather than skipping that employee.
                    If Len(Trim(Longitud_Cuenta)) = Logitud Then
                        With ErpNominas_Layout_Scotiabank
                            ' Each cell is one layout field in column order. The rounded amount
                            ' goes in the fourth column, and the counter is zero-padded to 16
                            ' characters in the ninth: for example, 7 becomes 0000000000000007.
                            .Grid.Rows.Add(New Object() {"EE",
                                     "DA",
                                     "04-Abono en cuenta",
                                     FormatNumber(SueldoSeman_Cant, 2),
                                     "01-Nomina",
                                     Trim(Dr("id_empleado")),
                                     Trim(Dr("rfc")), Dr("nombre"),
                                     Glb_contador.ToString().PadLeft(16, "0"c),
                                     "00000",
                                     "00000",
                                     Trim(Longitud_Cuenta),
                                     "00000",
                                     "                                        ",
                                     Trim(nombre_tipo_cuenta),
                                     " ",
                                     "00000",
                                     "044-ScotiaBank Inverlat",
                                     Trim(nombre_banco),
                                     "001",
                                     "PAGO DE NOMINA",
                                     "                    ",
                                     "                    ",
                                     "                    ",
                                     "000",
                                     "0", "000", "00000000", "00000", "00000", "                ", "      "})

                        End With
                        Glb_contador = Glb_contador + 1
                        ' The running total adds the same rounded amount written to the row, so
                        ' the total line equals the sum of the printed amounts.
                        Total_pagos = Total_pagos + SueldoSeman_Cant
                    Else
                        ' The name is read before the reader is closed, because the current row
                        ' can no longer be read once the reader is closed.
                        nombre_empleado = Trim(Dr("nombre"))
                        Dr.Close()
                        Cmd.Dispose()
                        MsgBox("El empleado con el nombre : " & Trim(nombre_empleado) & Chr(13) & "tiene asignado un numero de cuenta invalido en base al" & Chr(13) & "tipo de pago seleccionado para el empleado : " & Chr(13) & "Verifica que la informacion del tipo de cuenta y pago" & Chr(13) & "( CUENTA = 11 Pos, TARJETA = 16 Pos, CLABE = 18 Pos).", MsgBoxStyle.Critical, "Numero de cuenta incorrecto en base al tipo de pago")
                        Me.Cursor = Cursors.Default
                        ' Leaving here keeps the result False, and any rows already added stay in
                        ' the grid.
                        Exit Function
                    End If
                End If
            Loop

            ' The total is shown both in the text box and in an extra final grid row under the
            ' amount column.
            ErpNominas_Layout_Scotiabank.TxtImportePagos.Text = FormatNumber(Total_pagos, 2)
            ErpNominas_Layout_Scotiabank.Grid.Rows.Add(New Object() {"",
                                                                     "",
                                                                     "",
                                                                     FormatNumber(Total_pagos, 2),
                                                                     "", "", "", "", "",
                                                                     "", "", "", "", "",
                                                                     "", "", "", "", "",
                                                                     "", "", "", "", "",
                                                                     "", "", "", "", "",
                                                                     "", ""})
            ' The last row is the total line just added. Yellow sets it apart from the payment
            ' lines.
            ErpNominas_Layout_Scotiabank.Grid.Rows(ErpNominas_Layout_Scotiabank.Grid.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Yellow

            ' This is reached only when the query returned rows and no account failed the length
            ' check. An empty result keeps False and leaves the grid empty.
            GeneraLAYOUTNOMINASCOTIABANK = True
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        Cmd.Dispose()

        Exit Function
Error_Renamed:
        Me.Cursor = Cursors.Default
        ' Dr is still Nothing if the error happened before ExecuteReader, so both objects are
        ' checked before they are closed or disposed.
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        GeneraLAYOUTNOMINASCOTIABANK = False
        MsgBox(Err.Description, vbCritical, "Error ( GeneraLAYOUTNOMINASCOTIABANK )")
    End Function

    ''' <summary>
    ''' Fills DtrptReciboNomina with one receipt per employee for the gratificaciones amount alone,
    ''' shown as a figure and in words. Its error handling follows the same pattern as the layout
    ''' builder.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINA() As Boolean

        On Error GoTo Error_Renamed

        Dim Parametros As New List(Of SqlParameter)
        Dim Texto As String = EstableceSql(Parametros)
        GeneraListaRECIBOSNOMINA = False
        Dim Cmd As New SqlCommand(Texto, Glb_cnnServer())
        Cmd.Parameters.AddRange(Parametros.ToArray())
        Dim Dr As SqlDataReader
        Dr = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        ' rowTemp is a shared field that is reused for every new row. Clearing the table first
        ' keeps rows from an earlier run out of this one.
        DtrptReciboNomina.Rows.Clear()

        If Dr.HasRows Then
            Do While Dr.Read()
                rowTemp = DtrptReciboNomina.NewRow()
                Dim DiasTrabajados As Integer = Dr("DT")
                Dim SueldoSeman_Cant As Double = (DiasTrabajados * Dr("SueldoReal")) - Dr("deducciones")
                Dim ImportePercepcionesGrati As Double = Dr("gratificaciones")
                Dim Total As Double = SueldoSeman_Cant + ImportePercepcionesGrati
                ' The cents are the fractional part formatted to two decimals. For 1234.56 this
                ' gives 0.56, and removing "0." leaves 56, so the text ends "PESOS 56/100". The
                ' decimal separator follows the machine's number settings.
                Dim CantArreglarCentavosGrati As String = FormatNumber(ImportePercepcionesGrati - Fix(ImportePercepcionesGrati), 2)

                rowTemp.Item("cve_empleado") = Trim(Dr("id_empleado"))
                rowTemp.Item("nombre") = Trim(Dr("nombre"))
                rowTemp.Item("fecha") = Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp.Item("cantidad") = FormatNumber(ImportePercepcionesGrati, 2)
                ' The words cover only the whole pesos, taken with Fix. The whole phrase is
                ' wrapped in quotes and parentheses as plain text for the report.
                rowTemp.Item("cantidad_letra") = "' Es la cantidad de : " & NumeroToLetra(CLng(Fix(ImportePercepcionesGrati))) & " PESOS " & Replace(CantArreglarCentavosGrati, "0.", "") & "/100') "
                ' A row is created and filled for every record, but it is added only when the
                ' employee worked days and the bonus is positive. Otherwise the row is dropped.
                If DiasTrabajados > 0 And ImportePercepcionesGrati > 0 Then DtrptReciboNomina.Rows.Add(rowTemp)
            Loop
            GeneraListaRECIBOSNOMINA = True
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        Cmd.Dispose()
        Exit Function
Error_Renamed:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        GeneraListaRECIBOSNOMINA = False
        MsgBox(Err.Description, vbOKOnly, "Error ( GeneraListaRECIBOSNOMINA )")
    End Function
    ''' <summary>
    ''' Works like the bonus receipt builder, except that the amount is the full period total and
    ''' each row also carries the department and position.
    ''' </summary>
    Private Function GeneraListaRECIBOSNOMINATOTAL() As Boolean

        On Error GoTo Error_Renamed
        Dim Parametros As New List(Of SqlParameter)
        Dim Texto As String = EstableceSql(Parametros)
        GeneraListaRECIBOSNOMINATOTAL = False
        Dim Cmd As New SqlCommand(Texto, Glb_cnnServer())
        Cmd.Parameters.AddRange(Parametros.ToArray())
        Dim Dr As SqlDataReader
        Dr = Cmd.ExecuteReader()

        Me.Cursor = Cursors.WaitCursor
        DtrptReciboNomina.Rows.Clear()


        If Dr.HasRows Then
            Do While Dr.Read()
                rowTemp = DtrptReciboNomina.NewRow()

                Dim DiasTrabajados As Integer = Dr("DT")
                Dim SueldoSeman_Cant As Double = (DiasTrabajados * Dr("SueldoReal")) - Dr("deducciones")
                Dim ImportePercepcionesGrati As Double = Dr("gratificaciones")
                ' The total is wages for the days worked minus deducciones, plus gratificaciones,
                ' vacaciones and prima_vacacional. Example: 6 days at 250, 100 deductions, 200
                ' bonus, 0 vacation and 50 premium gives 1500 - 100 + 200 + 0 + 50 = 1650, with
                ' cents 00/100.
                Dim Total As Double = SueldoSeman_Cant + ImportePercepcionesGrati + Dr("vacaciones") + Dr("prima_vacacional")
                ' Fix drops the fraction toward zero. For 1650.40 the cents string is 0.40, so the
                ' receipt shows 40/100.
                Dim CantArreglarCentavos As String = FormatNumber(Total - Fix(Total), 2)

                rowTemp.Item("Cve_Empleado") = Trim(Dr("id_empleado"))
                rowTemp.Item("Nombre") = Trim(Dr("nombre"))
                rowTemp.Item("Depto") = Trim(Dr("nombre_departamento"))
                rowTemp.Item("Actividad") = Trim(Dr("puesto"))
                rowTemp.Item("Fecha") = Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                rowTemp.Item("Cantidad") = FormatNumber(Total, 2)
                rowTemp.Item("Cantidad_Letra") = "' Es la cantidad de : " & NumeroToLetra(CLng(Fix(Total))) & " PESOS " & Replace(CantArreglarCentavos, "0.", "") & "/100') "
                ' Only employees who worked days and whose total is positive get a receipt.
                If DiasTrabajados > 0 And Total > 0 Then DtrptReciboNomina.Rows.Add(rowTemp)
            Loop

            GeneraListaRECIBOSNOMINATOTAL = True
        End If
        Me.Cursor = Cursors.Default
        Dr.Close()
        Cmd.Dispose()
        Exit Function

Error_Renamed:
        Me.Cursor = Cursors.Default
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        GeneraListaRECIBOSNOMINATOTAL = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( GeneraListaRECIBOSNOMINATOTAL )")
    End Function

    'Generar lista para sacar rayas en el formato de microsip
    Private Function GeneraListaMicrosip() As Boolean

        ' Fills DtrptListaMicrosip with one row per employee who has worked days, including daily
        ' wage, bonus, combined deductions and net pay. The error handler resets the cursor and
        ' returns False.
        On Error GoTo Error_Renamed
        Dim Texto As String

        Dim Parametros As New List(Of SqlParameter)
        Texto = EstableceSql(Parametros)
        GeneraListaMicrosip = False

        Dim CmdTemp As New SqlCommand(Texto, Glb_cnnServer())
        CmdTemp.Parameters.AddRange(Parametros.ToArray())
        Dim DrTemp As SqlDataReader
        DrTemp = CmdTemp.ExecuteReader()
        Me.Cursor = Cursors.WaitCursor
        DtrptListaMicrosip.Rows.Clear()

        If DrTemp.HasRows Then
            Do While DrTemp.Read()
                rowTemp = DtrptListaMicrosip.NewRow()

                Dim DiasTrabajados As Integer = DrTemp("DT")

                ' Uses the same net-pay formula as the bank layout but without rounding, so
                ' rounding happens only when FormatNumber writes the text. The total to pay equals
                ' this net amount.
                Dim SueldoNetoCant As Double = (DiasTrabajados * DrTemp("SueldoReal")) + DrTemp("gratificaciones") + DrTemp("percepciones") - DrTemp("deducciones") - DrTemp("pension")
                Dim ImportePercepcionesGrati As Double = DrTemp("gratificaciones")
                Dim Total As Double = SueldoNetoCant
                '//Llenar la tabla para el reporte.
                rowTemp.Item("Cve_Empleado") = Trim(DrTemp("id_empleado"))
                rowTemp.Item("Nombre") = Trim(DrTemp("nombre"))
                rowTemp.Item("Tipo") = Trim(DrTemp("tipo"))
                rowTemp.Item("Tarjeta") = Trim(DrTemp("tarjeta"))
                rowTemp.Item("Sueldo") = FormatNumber(SueldoNetoCant, 2)
                rowTemp.Item("Percepciones") = FormatNumber(ImportePercepcionesGrati, 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Total, 2)
                rowTemp.Item("Depto") = Trim(DrTemp("cve_depto"))
                rowTemp.Item("DescripcionDepto") = Trim(DrTemp("nombre_departamento"))
                rowTemp.Item("Encargado") = Trim(DrTemp("puesto"))
                rowTemp.Item("Diast") = Trim(DiasTrabajados)
                rowTemp.Item("SueldoNominal") = FormatNumber(DrTemp("SueldoReal"), 2)
                rowTemp.Item("Sueldo") = FormatNumber(SueldoNetoCant, 2)
                rowTemp.Item("Percepciones") = FormatNumber(ImportePercepcionesGrati, 2)
                ' This column combines deducciones and pension. As a result, a row's Sueldo equals
                ' Diast times SueldoNominal, plus Percepciones, plus the query's percepciones,
                ' minus this value.
                rowTemp.Item("Deducciones") = FormatNumber(DrTemp("deducciones") + DrTemp("pension"), 2)
                rowTemp.Item("TotalaPagar") = FormatNumber(Total, 2)

                ' Unlike the other builders, a zero or negative net still produces a row, as long
                ' as the employee worked more than zero days.
                If DiasTrabajados > 0 Then
                    DtrptListaMicrosip.Rows.Add(rowTemp)
                End If
            Loop
            GeneraListaMicrosip = True
        End If
        Me.Cursor = Cursors.Default
        DrTemp.Close()
        CmdTemp.Dispose()

        Exit Function
Error_Renamed:
        Me.Cursor = Cursors.Default
        GeneraListaMicrosip = False
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( GenerarListaRayasMicrosip )")
    End Function


    ''' <summary>
    ''' Asks for confirmation, then needs GeneraListaRayas to return True before binding
    ''' DtrptListaRayas to rptListaRayasRes.rpt. Declining, or a False result, shows nothing.
    ''' </summary>
    Private Sub BtnReporteResumenNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim Periodo As String
        Dim PeriodoReporte As String

        If MsgBox("Deseas generar el reporte de rayas resumido por departamento ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar reporte de rayas resumido por departamento") = MsgBoxResult.Yes Then

            If GeneraListaRayas() = True Then


                Periodo = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                PeriodoReporte = "PERIODO SEMANAL : " & Trim(Periodo)
                ' The report name is kept in a global alongside glb_objeto_reporte, so every
                ' report handler overwrites both.
                glb_nombre_reporte_crystal = "rptListaRayasRes.rpt"

                Dim Reporte As New Erp_Visor_Reportes
                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()

                ' Report files are loaded from a folder named after the application title, under
                ' the shared report path.
                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaRayas)
                ' The Departamentos formula shows the departments picked in LstDeptos, as a
                ' quoted literal without the filter's own apostrophes.
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("Departamentos").Text = "'( " & Replace(Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                Reporte.Visor.ReportSource = glb_objeto_reporte
                Reporte.Text = "Reporte de rayas por departamento"
                Reporte.WindowState = FormWindowState.Maximized
                Reporte.Show()
            End If
        End If


    End Sub

    Private Sub BtnRespaldar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Confirms using the payroll-period text, needs GeneraListaBancos to return True, then binds
    ''' DtrptListaBancos to rptListaBancos.rpt.
    ''' </summary>
    Private Sub BtnReporteBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporteBancos.Click

        If MsgBox("Deseas generar el reporte de BANCO RAYAS NORMAL del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generar reporte de BANCO RAYAS NORMAL") = MsgBoxResult.Yes Then
            If GeneraListaBancos() = True Then
                Dim PeriodoReporte As String
                Dim PeriodoTextoReporte As String
                Dim PeriodoRango As String

                PeriodoRango = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                PeriodoReporte = "PERIODO SEMANAL : " & Trim(PeriodoRango)

                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                glb_nombre_reporte_crystal = "rptListaBancos.rpt"
                Dim Reporte As New Erp_Visor_Reportes

                'Llenar el reportsource
                PeriodoTextoReporte = "REPORTE DE PERIODO SEMANAL : " & Trim(PeriodoRango) & ",  TIPO : " & Trim(CboTipoConsulta.Text) & ""
                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaBancos)
                ' DetalleReporte receives the period and type text wrapped in single quotes, so
                ' the report treats it as a string literal.
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("DetalleReporte").Text = "'" & PeriodoTextoReporte & "'"
                ' Shows the picked departments the same way as the summary report: the filter text
                ' with its apostrophes removed, inside one quoted literal.
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("Departamentos").Text = "'( " & Replace(Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                Reporte.Visor.ReportSource = glb_objeto_reporte
                Reporte.Text = "Reporte de BANCOS RAYAS NORMAL ( REPORTE BANCOS )"
                Reporte.WindowState = FormWindowState.Maximized
                Reporte.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Confirms, runs GeneraListaMicrosip, and only on True binds DtrptListaMicrosip to
    ''' rptListaRayasMicrosip.rpt with the period, type and department formulas.
    ''' </summary>
    Private Sub BtnReporteMicrosip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReporteMicrosip.Click

        Dim Periodo As String
        Dim PeriodoTexto As String

        If MsgBox("Deseas generar el reporte de RAYAS NORMAL para MICROSIP del tipo : " & Trim(CboPeriodoNominaConsulta.Text) & " ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generar reporte de rayas del periodo seleccionado") = MsgBoxResult.Yes Then
            If GeneraListaMicrosip() = True Then

                glb_objeto_reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
                glb_nombre_reporte_crystal = "rptListaRayasMicrosip.rpt"
                Dim Reporte As New Erp_Visor_Reportes
                ' The date range is rebuilt from both pickers on every click, so the report header
                ' always matches the current picker values.
                Periodo = " Del : " & Format(DpFechaIniConsulta.Value, "dd/MM/yyyy") & " Al " & Format(DpFechaFinConsulta.Value, "dd/MM/yyyy")
                PeriodoTexto = "REPORTE DE PERIODO SEMANAL : " & Trim(Periodo) & ",  TIPO : " & Trim(CboTipoConsulta.Text) & ""

                'Llenar el reportsource
                glb_objeto_reporte.Load(NetVariables.GlbRutaAccesoReportes & "\" & My.Application.Info.Title & "\" & glb_nombre_reporte_crystal)
                glb_objeto_reporte.SetDataSource(DtrptListaMicrosip)
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("DetalleReporte").Text = "'" & PeriodoTexto & "'"
                glb_objeto_reporte.DataDefinition.FormulaFields.Item("Departamentos").Text = "'( " & Replace(Erp_Nominas.Crear_filtro_nominas_departamentos(LstDeptos), "'", "") & "'"
                glb_objeto_reporte.Refresh()
                Reporte.Visor.ReportSource = glb_objeto_reporte
                Reporte.Text = "Reporte de rayas por departamento (Reporte MICROSIP)"
                Reporte.WindowState = FormWindowState.Maximized
                Reporte.Show()
            End If

        End If

    End Sub

End Class
