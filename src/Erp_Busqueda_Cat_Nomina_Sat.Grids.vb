' Fills the form's SAT payroll catalog grids from SQL Server and exports whichever tab is showing
' to Excel. Each RellenaGrid routine gets its query from the matching EstableceSql function and
' runs it on the connection from Glb_cnnServer. It clears its grid, adds one row per record and
' advances the progress bar Barra, then writes the record count into the form title. Every fill
' shares glb_contador, and the dated catalogs also share FechaFinVigencia, so two fills must not
' interleave. Export and close are handled by button events at the end.
Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

#Region "Catalogo de riesgos de puestos  ( c_riesgopuesto )"
    ''' <summary>
    ''' Loads the job risk catalog with four columns: key, description, start date and end date. A
    ''' missing or 1900-01-01 end date is shown as an empty cell.
    ''' </summary>
    Private Sub RellenaGridc_riesgopuesto()
        On Error GoTo Error_Renamed

        ' glb_contador is shared by every fill routine in this form. Resetting it restarts both
        ' the row count and the progress bar for this catalog.
        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_riesgopuesto()

        ' The grid is cleared before the query runs, so a reload replaces the old rows. If an
        ' error occurs partway through, the rows added so far stay in the grid.
        Gridc_riesgopuesto.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        ' All the fill routines in this form read forward only, adding each record as soon as it
        ' is read. The full row count is therefore known only after the loop ends.
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                ' An empty date and the two text forms of 1 January 1900 all count as "no end
                ' date" and become an empty string. Any other value is formatted as
                ' day/month/year.
                If Trim(reader!fecha_fin_de_vigencia) = "" Or Trim(reader!fecha_fin_de_vigencia) = "01/01/1900" Or Trim(reader!fecha_fin_de_vigencia) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader!fecha_fin_de_vigencia, "dd/MM/yyyy")
                End If

                ' Values are passed by position, so their order must match the grid's column
                ' order.
                Gridc_riesgopuesto.Rows.Add(
                    Trim(reader!c_riesgopuesto),
                    Trim(reader!descripcion),
                    Format(reader!fecha_inicio_de_vigencia, "dd/MM/yyyy"),
                    Trim(FechaFinVigencia)
                )

                glb_contador += 1
                ' Maximum must be raised before Value is set, because a Value above Maximum
                ' throws. For example, after the third row Maximum is 4 and Value is 3, so the bar
                ' never looks complete until the loop ends.
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador

            Loop
        End If
        reader.Close()
        cmd.Dispose()

        ' This fills the bar even when no rows came back. With an empty result, glb_contador stays
        ' 0 and Maximum keeps its earlier value.
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The title shows the loaded row count, for example "(12)" after twelve records.
        Me.Text = "Consultar catalogo de riesgos de puestos  ( c_riesgopuesto ) (" & glb_contador & ")"

        Exit Sub

' Locals declared with Dim belong to the whole procedure in VB, so reader and cmd are visible
' here. Either one is Nothing if the failure happened before it was assigned. The title is not
' updated on failure, so it keeps its previous text.
Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If reader IsNot Nothing Then reader.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar catalogo de riesgos de puestos")

    End Sub

#End Region

#Region "Catalogo de tipos de contratos ( c_tipocontrato )"
    ''' <summary>
    ''' Contract types have only a key and a description, so no date handling is needed. The count,
    ''' bar and title steps work as in the other catalogs.
    ''' </summary>
    Private Sub RellenaGridc_tipocontrato()
        On Error GoTo error_renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tipocontrato()

        Gridc_tipocontrato.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        ' HasRows guards the loop. When the query returns nothing, the grid stays empty and the
        ' title shows a count of 0.
        If reader.HasRows = True Then
            Do While reader.Read()
                Gridc_tipocontrato.Rows.Add(
                    Trim(reader!c_tipocontrato),
                    Trim(reader!descripcion)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de contratos (" & glb_contador & ")"

        Exit Sub

' On failure the cursor is reset and the bar is filled, then Err.Description is shown. The rows
' added before the error remain in the grid.
error_renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar la tabla de tipos de contratos")

    End Sub

#End Region

#Region "Catalogo de tipos de nominas ( c_tiponominas )"
    ''' <summary>
    ''' Payroll types are loaded as two columns, a key and a description, using the same count, bar
    ''' and title steps as the other catalogs.
    ''' </summary>
    Private Sub RellenaGridc_tiponomina()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tiponomina()

        Gridc_tiponomina.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                Gridc_tiponomina.Rows.Add(
                    Trim(reader!c_tiponomina),
                    Trim(reader!descripcion)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de nominas ( c_tiponominas ) (" & glb_contador & ")"

        Exit Sub

' This follows the same recovery as the other catalogs: the cursor is restored, the bar is filled
' and a critical message box is shown.
Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar la tabla de los tipos de nominas")

    End Sub

#End Region

#Region "Catalogo de tipos de incapacidades ( c_tipoincapacidad )"
    ''' <summary>
    ''' Disability types are loaded as two columns, a key and a description.
    ''' </summary>
    Private Sub RellenaGridc_tipoincapacidad()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tipoincapacidad()

        Gridc_tipoincapacidad.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                Gridc_tipoincapacidad.Rows.Add(
                    Trim(reader!c_tipoincapacidad),
                    Trim(reader!descripcion)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de incapacidades ( c_tipoincapacidad ) (" & glb_contador & ")"

        Exit Sub

Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar la tablas de los tipos de incapacidades")

    End Sub

#End Region

#Region "Catalogo de otros tipos de nominas  ( c_otrotipopago )"
    ''' <summary>
    ''' "Other payment" types are loaded with four columns. The end date gets the same blanking rule
    ''' as the job risk catalog.
    ''' </summary>
    Private Sub RellenaGridc_tipootropago()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tipootropago()

        Gridc_tipootropago.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                ' Trim turns the field into text before the comparisons, so the 1900 checks match
                ' only those exact text forms of the date.
                If Trim(reader!fecha_fin_de_vigencia) = "" Or Trim(reader!fecha_fin_de_vigencia) = "01/01/1900" Or Trim(reader!fecha_fin_de_vigencia) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader!fecha_fin_de_vigencia, "dd/MM/yyyy")
                End If

                Gridc_tipootropago.Rows.Add(
                    Trim(reader!c_tipootropago),
                    Trim(reader!descripcion),
                    Format(reader!fecha_inicio_de_vigencia, "dd/MM/yyyy"),
                    Trim(FechaFinVigencia)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador

            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de otros tipos de pagos ( c_otrotipopago ) (" & glb_contador & ")"

        Exit Sub

Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar la tabla de otros tipos de pagos nominas")

    End Sub

#End Region

#Region "Catalogo de tipos de percepciones ( c_tipopercepcion )"
    ''' <summary>
    ''' Perception types are loaded with four columns, including start and end dates, using the same
    ''' blank end date rule.
    ''' </summary>
    Private Sub RellenaGridc_tipopercepcion()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tipopercepcion()

        Gridc_tipopercepcion.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                If Trim(reader!fecha_fin_de_vigencia) = "" Or Trim(reader!fecha_fin_de_vigencia) = "01/01/1900" Or Trim(reader!fecha_fin_de_vigencia) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader!fecha_fin_de_vigencia, "dd/MM/yyyy")
                End If

                Gridc_tipopercepcion.Rows.Add(
                    Trim(reader!c_tipopercepcion),
                    Trim(reader!descripcion),
                    Format(reader!fecha_inicio_de_vigencia, "dd/MM/yyyy"),
                    Trim(FechaFinVigencia)
                )

                ' The counter feeds both the progress bar and the final title, so it must be
                ' incremented once per added row.
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador

            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de percepciones ( c_tipopercepcion ) (" & glb_contador & ")"

        Exit Sub

Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar la tabla de los tipos de percepcion")

    End Sub

#End Region

#Region "Catalogo de tipos de jornadas ( c_tipojornada )"
    ''' <summary>
    ''' Workday types are loaded as two columns, a key and a description.
    ''' </summary>
    Private Sub RellenaGridc_tipojornada()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_tipojornada()

        Gridc_tipojornada.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()
                Gridc_tipojornada.Rows.Add(
                    Trim(reader!c_tipojornada),
                    Trim(reader!descripcion)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de jornadas ( c_tipojornada ) (" & glb_contador & ")"

        Exit Sub

Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al rellenar los tipos de jornadas de nominas")

    End Sub

#End Region

#Region "Catalogo de regimen fiscal ( c_regimenfiscal )"
    ''' <summary>
    ''' Tax regimes are loaded with six columns. The fisica and moral values are trimmed and shown
    ''' as text, followed by the start and end dates.
    ''' </summary>
    Private Sub RellenaGridc_regimenfiscal()
        On Error GoTo Error_Renamed

        glb_contador = 0

        Me.Cursor = Cursors.WaitCursor

        Dim Sql As String

        Sql = EstableceSqlc_RegimenFiscal()

        Gridc_RegimenFiscal.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer())
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
        If reader.HasRows = True Then
            Do While reader.Read()

                ' The end date is decided before the row is added, because FechaFinVigencia is
                ' shared state and would otherwise still hold the previous record's value.
                If Trim(reader!fecha_fin_de_vigencia) = "" Or Trim(reader!fecha_fin_de_vigencia) = "01/01/1900" Or Trim(reader!fecha_fin_de_vigencia) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader!fecha_fin_de_vigencia, "dd/MM/yyyy")
                End If

                ' This routine uses the EstableceSqlc_RegimenFiscal query and the
                ' Gridc_RegimenFiscal grid, while the method itself is named in lowercase.
                Gridc_RegimenFiscal.Rows.Add(
                    Trim(reader!c_regimenfiscal),
                    Trim(reader!descripcion),
                    Trim(reader!fisica),
                    Trim(reader!moral),
                    Format(reader!fecha_inicio_de_vigencia, "dd/MM/yyyy"),
                    Trim(FechaFinVigencia)
                )

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de regimenes fiscales ( c_regimenfiscal ) (" & glb_contador & ")"

        Exit Sub

Error_Renamed:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar la tabla de los regimenes fiscales")

    End Sub

#End Region

    ''' <summary>
    ''' Closes this form when the exit button is clicked.
    ''' </summary>
    Private Sub CmdSalir_Click(sender As Object, e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The export runs only if the user answers Yes. Answering No leaves everything unchanged.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs) Handles BtnExportarAExcel.Click
        If MsgBox("Deseas que el sistema exporte la informacion que se muestra" & vbCr &
                  "en pantalla al programa de Microsoft Office Excel ?.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar la tabla que se muestra en pantalla a microsoft Excel") =
            MsgBoxResult.Yes Then

            Me.Cursor = Cursors.WaitCursor

            ' Tab positions are zero-based, so adding 1 maps the first tab to case 1. The case
            ' order must follow the tab order of SsTab. An index with no matching case, such as -1
            ' when no tab is selected, exports nothing.
            Select Case SsTab.SelectedIndex + 1
                Case 1 : Conexiones.Exporta_a_Excel(Gridc_banco)
                Case 2 : Conexiones.Exporta_a_Excel(Gridc_CodigoPostal)
                Case 3 : Conexiones.Exporta_a_Excel(Gridc_estado)
                Case 4 : Conexiones.Exporta_a_Excel(Gridc_periodicidadpago)
                Case 5 : Conexiones.Exporta_a_Excel(Gridc_tipopercepcion)
                Case 6 : Conexiones.Exporta_a_Excel(Gridc_tipodeduccion)
                Case 7 : Conexiones.Exporta_a_Excel(Gridc_tiponomina)
                Case 8 : Conexiones.Exporta_a_Excel(Gridc_origenrecurso)
                Case 9 : Conexiones.Exporta_a_Excel(Gridc_tiporegimen)
                Case 10 : Conexiones.Exporta_a_Excel(Gridc_tipohoras)
                Case 11 : Conexiones.Exporta_a_Excel(Gridc_RegimenFiscal)
                Case 12 : Conexiones.Exporta_a_Excel(Gridc_tipojornada)
                Case 13 : Conexiones.Exporta_a_Excel(Gridc_tipootropago)
                Case 14 : Conexiones.Exporta_a_Excel(Gridc_riesgopuesto)
                Case 15 : Conexiones.Exporta_a_Excel(Gridc_tipoincapacidad)
                Case 16 : Conexiones.Exporta_a_Excel(Gridc_tipocontrato)
            End Select

            ' The cursor is restored once Exporta_a_Excel has returned.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Handles double-clicks on cell content in the deduction grid. It reads the grid's row count
    ''' into a local variable and makes no other change.
    ''' </summary>
    Private Sub Grid_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Gridc_tipodeduccion.CellContentDoubleClick
        Dim Filas As Integer = Gridc_tipodeduccion.Rows.Count
    End Sub
End Class
