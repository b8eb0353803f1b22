Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports OfficeOpenXml ' AddReference EPPlus
Imports OfficeOpenXml.Style
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Net.Mail
Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits Form
    ''' <summary>
    ''' Applies display formatting to the catalog grids by column name, so each name here must match
    ''' a column defined on the grid. Code and vigencia (start and end date) columns are centered,
    ''' and each grid gets a 10-point regular font.
    ''' </summary>
    Private Sub FormateaGrid()
        ' Any failing step jumps to ManejoError, which shows the description in a critical message
        ' box. The failing grid and every grid after it keep whatever formatting they had, because
        ' execution never returns to the With blocks.
        On Error GoTo ManejoError
        '===================================  CATALOGOS DE NOMINA SAT  ===================================
        '===================================  CATALOGOS DE NOMINA SAT  ===================================
        With Gridc_banco
            .Columns("Colc_banco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_banco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_banco").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_estado
            .Columns("Colc_estado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Colc_paisEstado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        ' The postal-code grid only gets the font; none of its columns are realigned.
        With Gridc_CodigoPostal
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_periodicidadpago
            .Columns("Colc_periodicidadpago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_periodicidadpago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_periodicidadPago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipopercepcion
            .Columns("Colc_tipopercepcion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_tipopercepcion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_tipopercepcion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipodeduccion
            .Columns("Colc_tipodeduccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_tipodeduccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_tipodeduccion").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tiponomina
            .Columns("Colc_tiponomina").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_origenrecurso
            .Columns("Colc_origenrecurso").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tiporegimen
            .Columns("Colc_tiporegimen").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_tiporegimen").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_tiporegimen").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_RegimenFiscal
            .Columns("Colc_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The fisica and moral columns are centered along with the code and dates, matching
            ' the extra columns returned by the tax-regime query.
            .Columns("ColFisicac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColMoralc_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_RegimenFiscal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipootropago
            .Columns("Colc_tipootropago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_tipootropago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_tipootropago").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipojornada
            .Columns("Colc_tipojornada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipoincapacidad
            .Columns("Colc_tipoincapacidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_riesgopuesto
            .Columns("colc_riesgopuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaInicioDeVigenciac_riesgopuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFechaFinDeVigenciac_riesgopuesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipohoras
            .Columns("colc_tipohoras").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        With Gridc_tipocontrato
            .Columns("Colc_tipocontrato").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)
        End With
        ' Without this exit, the normal path would fall into ManejoError and show a message box
        ' even when nothing failed.
        Exit Sub
ManejoError:
        MsgBox(Err.Description, vbCritical, "Error ( FormateaGrid )")
    End Sub
    ''' <summary>
    ''' Keeps the tab control filling the form's height above the actions frame whenever the form is
    ''' resized.
    ''' </summary>
    Private Sub FrmConsultaCatalogosNominaSat_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Resume Next ignores any error raised by the assignment below, so a resize never shows an
        ' error box; the tab simply keeps its previous height.
        On Error Resume Next
        ' Example: a 600-pixel form with an 80-pixel FrameAcciones gives SsTab a height of 520.
        SsTab.Height = Me.Height - FrameAcciones.Height
    End Sub
    ''' <summary>
    ''' Reloads only the grid of the tab page currently shown.
    ''' </summary>
    Private Sub CmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        ' SelectedIndex is zero-based, so adding 1 turns it into the case number: index 0 is
        ' banks, index 1 postal codes and index 2 states. This order differs from the order used
        ' in FormateaGrid, so adding or moving a tab means renumbering these cases.
        Select Case SsTab.SelectedIndex + 1
            Case 1
                RellenaGridc_banco()
            Case 2
                ' On the postal-code tab, only a blank filter combined with a non-numeric limit
                ' triggers the prompt. A filter alone, or a numeric limit alone, goes straight to
                ' the load.
                If Trim(txtFiltrosCatalogos.Text) = "" Then
                    ' Reached only when the filter is blank. A non-numeric limit means the query
                    ' carries no Top clause and would return the whole postal-code table.
                    If Not IsNumeric(CboLimiteValoresConsulta.Text) Then
                        If MsgBox("!!! Atencion !!! el catalogo de codigos postales que deseas" &
                              vbCr &
                              "consultar, tiene una cantidad de 95777 registros, por lo cual" &
                              vbCr &
                              "te recomendamos que especifiques un filtro o bien elijas una" &
                              vbCr &
                              "cantidad maxima de resultados a mostrar, ya que por la cantidad" &
                              vbCr &
                              "de registros a consultar, el tiempo de espera se puede eleVar" &
                              vbCr &
                              "de forma considerable, ¿ deseas continuar con esta consulta ? ",
                              vbCritical + vbYesNo, "Confirma la consulta de todos los codigos postales") = MsgBoxResult.Yes Then
                            ' The user accepted the full load, so it runs and the handler ends.
                            RellenaGridc_CodigoPostal()
                            Exit Sub
                        Else
                            ' Answering No leaves the grid exactly as it was.
                            Exit Sub
                        End If
                    End If
                    ' Blank filter but a numeric limit: the row cap keeps the load bounded, so no
                    ' confirmation is asked.
                    RellenaGridc_CodigoPostal()
                    Exit Sub
                End If
                ' A non-blank filter bypasses the warning even when there is no row limit.
                RellenaGridc_CodigoPostal()
            Case 3
                RellenaGridc_estado()
            Case 4
                RellenaGridc_periodicidadpago()
            Case 5
                RellenaGridc_tipopercepcion()
            Case 6
                RellenaGridc_tipodeduccion()
            Case 7
                RellenaGridc_tiponomina()
            Case 8
                RellenaGridc_origenrecurso()
            Case 9
                RellenaGridc_tiporegimen()
            Case 10
                RellenaGridc_tipohoras()
            Case 11
                RellenaGridc_regimenfiscal()
            Case 12
                RellenaGridc_tipojornada()
            Case 13
                RellenaGridc_tipootropago()
            Case 14
                RellenaGridc_riesgopuesto()
            Case 15
                RellenaGridc_tipoincapacidad()
            Case 16
                RellenaGridc_tipocontrato()
        End Select
    End Sub
    ''' <summary>
    ''' Builds the bank catalog query (code, description, legal name and both validity dates),
    ''' ordered by code, optionally capped and filtered.
    ''' </summary>
    Private Function EstableceSqlc_banco() As String
        '=====================  CATALOGOS SAT NOMINA ( c_banco )
        Dim sSql As String = ""
        sSql = sSql + " Select         "
        ' The cap is appended right after Select so that Top comes before the column list, as
        ' T-SQL requires. For example, "25" gives "Select Top 25 c_banco, ...". IsNumeric also
        ' accepts "12.7", which CInt rounds to 13. A value outside the Integer range makes CInt
        ' raise an error that reaches the caller, since this function has no handler of its own.
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_banco,       "
        sSql = sSql + " descripcion,   "
        sSql = sSql + " nombre_o_razon_social,     "
        sSql = sSql + " fecha_inicio_de_vigencia,  "
        sSql = sSql + " fecha_fin_de_vigencia      "
        sSql = sSql + " From c_banco   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Single quotes in the filter are doubled so an apostrophe stays part of the Like
            ' pattern. The % on both sides matches the text anywhere: filter BAN becomes Like
            ' ('%BAN%'). This table has no base condition, so the filter opens the Where clause
            ' and the three column tests are simply ORed.
            sSql = sSql + " Where c_banco Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or nombre_o_razon_social Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
        End If
        ' Order By is appended after any Where so the clauses keep the order SQL expects.
        sSql = sSql + " Order By c_banco           "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the state catalog query with country code and name, sorted by country and then state
    ''' so the states of one country stay together.
    ''' </summary>
    Private Function EstableceSqlc_estado() As String
        '=====================  CATALOGOS SAT NOMINA ( c_estado )
        Dim sSql As String = ""
        sSql = sSql + " Select     "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_estado,  "
        sSql = sSql + " c_pais,    "
        sSql = sSql + " nombre_del_estado      "
        sSql = sSql + " From c_estado          "
        ' Excludes rows with an empty state code. Because this Where is always present, the
        ' optional filter below is joined with And.
        sSql = sSql + " Where c_estado <> ''   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The parentheses around the three ORed Like tests keep the empty-code exclusion
            ' applied to every match. Without them, a row matching on c_pais or the name would be
            ' returned even with an empty code.
            sSql = sSql + " And ( c_estado         Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')   "
            sSql = sSql + " Or c_pais              Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')   "
            sSql = sSql + " Or nombre_del_estado   Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%'))  "
        End If
        sSql = sSql + " Order By c_pais asc, c_estado asc  "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the postal-code catalog query with estado, municipio and localidad codes, ordered by
    ''' postal code. This is the table the refresh button warns about when neither a cap nor a
    ''' filter is given.
    ''' </summary>
    Private Function EstableceSqlc_CodigoPostal() As String
        '=====================  CATALOGOS SAT NOMINA ( c_codigopostal )
        Dim sSql As String = ""
        sSql = sSql + " Select        "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_codigopostal,   "
        sSql = sSql + " c_estado,     "
        sSql = sSql + " c_municipio,  "
        sSql = sSql + " c_localidad   "
        sSql = sSql + " From c_codigopostal "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The filter matches only the postal code and the state code, not municipio or
            ' localidad. For example, JAL finds every postal code whose c_estado contains JAL.
            sSql = sSql + " Where c_codigopostal Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')"
            sSql = sSql + " Or c_estado Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%') "
        End If
        sSql = sSql + " Order By c_codigopostal   "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the payment-periodicity catalog query with description and validity dates, ordered by
    ''' code.
    ''' </summary>
    Private Function EstableceSqlc_periodicidadpago() As String
        '=====================  CATALOGOS SAT NOMINA ( c_periodicidadpago )
        Dim sSql As String = ""
        sSql = sSql + " Select        "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_periodicidadpago,        "
        sSql = sSql + " descripcion,               "
        sSql = sSql + " fecha_inicio_de_vigencia,  "
        sSql = sSql + " fecha_fin_de_vigencia      "
        sSql = sSql + " From c_periodicidadpago    "
        ' Same pattern as the state query: a fixed non-empty-code condition, so the filter is
        ' joined with And and wrapped in parentheses.
        sSql = sSql + " Where c_periodicidadpago <> '' "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The double closing parenthesis on the next line ends both that Like term and the
            ' group opened here, so editing one line means keeping the other in step.
            sSql = sSql + " And (c_periodicidadpago Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')    "
            sSql = sSql + " Or   descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%'))   "
        End If
        sSql = sSql + " Order By c_periodicidadpago    "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the perception-type catalog query with description and validity dates, ordered by
    ''' code.
    ''' </summary>
    Private Function EstableceSqlc_tipopercepcion() As String
        '=====================  CATALOGOS SAT NOMINA ( c_tipopercepcion )
        Dim sSql As String = ""
        sSql = sSql + " Select             "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_tipopercepcion,  "
        sSql = sSql + " descripcion,       "
        sSql = sSql + " fecha_inicio_de_vigencia,  "
        sSql = sSql + " fecha_fin_de_vigencia      "
        sSql = sSql + " From c_tipopercepcion      "
        ' There is no base condition here, so the filter starts the Where clause and its two Like
        ' tests form a plain OR.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " Where c_tipopercepcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')"
            sSql = sSql + " Or    descripcion   Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')"
        End If
        sSql = sSql + " Order By c_tipopercepcion  "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the deduction-type catalog query, the same shape as the perception-type one but
    ''' against c_tipodeduccion.
    ''' </summary>
    Private Function EstableceSqlc_tipodeduccion() As String
        '=====================  CATALOGOS SAT NOMINA ( c_tipodeduccion )
        Dim sSql As String = ""
        sSql = sSql + " Select             "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_tipodeduccion,   "
        sSql = sSql + " descripcion,       "
        sSql = sSql + " fecha_inicio_de_vigencia,  "
        sSql = sSql + " fecha_fin_de_vigencia      "
        sSql = sSql + " From c_tipodeduccion       "
        ' The filter text is matched against the code or the description. Without a filter every
        ' row is returned, limited only by Top when a cap is given.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " Where c_tipodeduccion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or    descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')      "
        End If
        sSql = sSql + " Order By c_tipodeduccion  "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the payroll-type catalog query with only code and description, ordered by code.
    ''' </summary>
    Private Function EstableceSqlc_tiponomina() As String
        '=====================  CATALOGOS SAT NOMINA ( c_tiponomina )
        Dim sSql As String = ""
        sSql = sSql + " Select      "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_tiponomina,  "
        sSql = sSql + " descripcion    "
        sSql = sSql + " From  c_tiponomina         "
        sSql = sSql + " Where c_tiponomina <> ''   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The group opened here closes at the end of the next line, which keeps the empty-code
            ' test applied to both Like alternatives.
            sSql = sSql + " And (c_tiponomina Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')   "
            sSql = sSql + " Or descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')) "
        End If
        sSql = sSql + " Order by c_tiponomina      "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the resource-origin catalog query with code and description, ordered by code.
    ''' </summary>
    Private Function EstableceSqlc_origenrecurso() As String
        '=====================  CATALOGOS SAT NOMINA ( c_origenrecurso )
        Dim sSql As String = ""
        sSql = sSql + " Select    "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_origenrecurso,       "
        sSql = sSql + " descripcion            "
        sSql = sSql + " From c_origenrecurso   "
        ' The lowercase like is the same operator, since SQL keywords are not case-sensitive. The
        ' filter opens the Where clause because this query has no base condition.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " Where c_origenrecurso like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%') "
            sSql = sSql + " Or descripcion like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')    "
        End If
        sSql = sSql + " Order By c_origenrecurso "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the regime-type catalog query with description and validity dates. Like the state and
    ''' payroll-type queries, it excludes empty codes and groups the filter inside And ( ... ).
    ''' </summary>
    Private Function EstableceSqlc_tiporegimen() As String
        '=====================  CATALOGOS SAT NOMINA ( c_tiporegimen )
        Dim sSql As String = ""
        sSql = sSql + " Select    "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_tiporegimen,    "
        sSql = sSql + " descripcion,      "
        sSql = sSql + " fecha_inicio_de_vigencia,  "
        sSql = sSql + " fecha_fin_de_vigencia      "
        sSql = sSql + " From  c_tiporegimen        "
        sSql = sSql + " Where c_tiporegimen <> ''  "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " And (c_tiporegimen Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%'))      "
        End If
        sSql = sSql + " Order by c_tiporegimen "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the c_tipohoras catalog query with code and description, ordered by code. Any filter
    ''' opens the Where clause.
    ''' </summary>
    Private Function EstableceSqlc_tipohoras() As String
        '=====================  CATALOGOS SAT NOMINA ( c_tipohoras )
        Dim sSql As String = ""
        sSql = sSql + " Select             "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        sSql = sSql + " c_tipohoras,       "
        sSql = sSql + " descripcion        "
        sSql = sSql + " From c_tipohoras   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " Where c_tipohoras Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')      "
        End If
        sSql = sSql + " Order by c_tipohoras "
        Return sSql
    End Function
    ''' <summary>
    ''' Builds the tax-regime catalog query, the only one here that adds the fisica and moral
    ''' columns, plus both validity dates.
    ''' </summary>
    Private Function EstableceSqlc_RegimenFiscal() As String
        '=====================  CATALOGOS SAT NOMINA ( c_regimenfiscal )
        Dim sSql As String = ""
        sSql = sSql + " Select  "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            sSql = sSql + " Top   " + CStr(CInt(CboLimiteValoresConsulta.Text))
        End If
        ' Each column fragment carries its own trailing comma, so the last column before From must
        ' have none. Adding a column means putting a comma on the one before it.
        sSql = sSql + " c_regimenfiscal,"
        sSql = sSql + " descripcion,    "
        sSql = sSql + " fisica, "
        sSql = sSql + " moral,  "
        sSql = sSql + " fecha_inicio_de_vigencia, "
        sSql = sSql + " fecha_fin_de_vigencia     "
        sSql = sSql + " From c_regimenfiscal      "
        ' The filter checks only the code and the description, never the fisica or moral columns.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            sSql = sSql + " Where c_regimenFiscal Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
            sSql = sSql + " Or descripcion Like ('%" + Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") + "%')  "
        End If
        ' The query always ends with this ordering, whether or not a Top or a Where was added.
        sSql = sSql + " Order By c_regimenfiscal  "
        Return sSql
    End Function

End Class
