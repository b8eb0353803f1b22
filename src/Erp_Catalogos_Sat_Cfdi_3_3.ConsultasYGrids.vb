' Builds SQL queries over the SAT catalog tables and loads the results into the form's grids. Each
' EstableceSqlc_ function reads the shared filter box txtFiltrosCatalogos, and for currencies and
' countries also the ChkMostrarSoloBasicas box, and returns a SELECT string. Each RellenaGridc_
' routine calls its builder, runs the string through a SqlDataReader on Glb_cnnServer and appends
' one grid row per record. The fill routines share glb_contador, FechaFinVigencia and the Barra
' progress bar, so only one fill should run at a time. Glb_cnnServer must already be open, because
' ExecuteReader does not open it.
Imports System.Data.SqlClient

Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    Private Function EstableceSqlc_MetodoPago() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select        "
        Sqlc = Sqlc & " c_metodopago, "
        Sqlc = Sqlc & " descripcion,  "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia,  "
        Sqlc = Sqlc & " fecha_fin_de_vigencia      "
        Sqlc = Sqlc & " From c_metodopago          "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Each single quote is doubled so the text stays inside the SQL literal. For example,
            ' O'X is sent as '%O''X%'.
            Sqlc = Sqlc & " Where c_metodopago Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')      "
        End If
        Sqlc = Sqlc & " Order By c_metodopago  "

        EstableceSqlc_MetodoPago = Sqlc
    End Function

    ''' <summary>
    ''' Starts with Where c_moneda &lt;&gt; '' so every optional condition after it can begin with
    ''' And, whichever of them apply. This also drops rows with a blank code.
    ''' </summary>
    Private Function EstableceSqlc_Moneda() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select      "
        Sqlc = Sqlc & " c_moneda,   "
        Sqlc = Sqlc & " descripcion,"
        Sqlc = Sqlc & " decimales,  "
        Sqlc = Sqlc & " porcentajeVariacion,       "
        Sqlc = Sqlc & " basico,     "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia,  "
        Sqlc = Sqlc & " fecha_fin_de_vigencia      "
        Sqlc = Sqlc & " From  c_moneda        "
        Sqlc = Sqlc & " Where c_moneda <> ''  "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' The parentheses keep the Or inside the And chain. Without them, a description match
            ' would skip both the blank-code test and the basico test. For example, filter "PESO"
            ' with the box checked gives c_moneda <> '' And (c_moneda Like '%PESO%' Or descripcion
            ' Like '%PESO%') And basico = 'SI'.
            Sqlc = Sqlc & " And (c_moneda Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')   "
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')) "
        End If
        ' Applies on its own, with or without a text filter, and keeps only rows whose basico
        ' value is exactly 'SI'.
        If ChkMostrarSoloBasicas.Checked = True Then
            Sqlc = Sqlc & " And basico = 'SI' "
        End If
        Sqlc = Sqlc & " Order by c_moneda     "

        EstableceSqlc_Moneda = Sqlc
    End Function

    ''' <summary>
    ''' There is no base condition, so the filter opens the Where clause. A row matches when the
    ''' text appears in any one of the four listed columns.
    ''' </summary>
    Private Function EstableceSqlc_NumPedimentoAduana() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select    "
        Sqlc = Sqlc & " c_numpedimentoaduana,      "
        Sqlc = Sqlc & " patente,  "
        Sqlc = Sqlc & " ejercicio,"
        Sqlc = Sqlc & " cantidad, "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia,  "
        Sqlc = Sqlc & " fecha_fin_de_vigencia      "
        Sqlc = Sqlc & " From c_numpedimentoaduana  "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_numpedimentoaduana like   ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%') "
            Sqlc = Sqlc & " Or patente like       ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')    "
            Sqlc = Sqlc & " Or ejercicio like     ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')    "
            Sqlc = Sqlc & " Or cantidad  like     ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')    "
        End If
        ' Sorting is by the pedimento number alone, whether or not a filter is applied.
        Sqlc = Sqlc & " Order By c_numpedimentoaduana "

        EstableceSqlc_NumPedimentoAduana = Sqlc
    End Function

    ''' <summary>
    ''' Same structure as the currency query, with parentheses for the same reason. The basico
    ''' column is tested here even though it is not selected.
    ''' </summary>
    Private Function EstableceSqlc_Pais() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select             "
        Sqlc = Sqlc & " c_pais,            "
        Sqlc = Sqlc & " descripcion,       "
        Sqlc = Sqlc & " formatodecodigopostal,    "
        Sqlc = Sqlc & " formatoderegistrodeidentidadtributaria,       "
        Sqlc = Sqlc & " validaciondelregistrodeidentidadtributaria,   "
        Sqlc = Sqlc & " agrupaciones       "
        Sqlc = Sqlc & " From c_pais        "
        Sqlc = Sqlc & " Where c_pais <> '' "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " And (c_pais Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%'))"
        End If
        If ChkMostrarSoloBasicas.Checked = True Then
            Sqlc = Sqlc & " And basico = 'SI' "
        End If
        Sqlc = Sqlc & " Order by c_pais "

        EstableceSqlc_Pais = Sqlc
    End Function

    ''' <summary>
    ''' Only the patent code is searchable, because it is the only non-date column selected.
    ''' </summary>
    Private Function EstableceSqlc_PatenteAduanal() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select                     "
        Sqlc = Sqlc & " c_patenteaduanal,          "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia,  "
        Sqlc = Sqlc & " fecha_fin_de_vigencia      "
        Sqlc = Sqlc & " From c_patenteaduanal      "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_patenteaduanal Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sqlc = Sqlc & " Order by c_patenteaduanal "

        EstableceSqlc_PatenteAduanal = Sqlc
    End Function

    ''' <summary>
    ''' The fisica and moral columns are selected for display but are not part of the text search.
    ''' </summary>
    Private Function EstableceSqlc_RegimenFiscal() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select  "
        Sqlc = Sqlc & " c_regimenfiscal,"
        Sqlc = Sqlc & " descripcion,    "
        Sqlc = Sqlc & " fisica, "
        Sqlc = Sqlc & " moral,  "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia, "
        Sqlc = Sqlc & " fecha_fin_de_vigencia     "
        Sqlc = Sqlc & " From c_regimenfiscal      "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_regimenFiscal Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sqlc = Sqlc & " Order By c_regimenfiscal  "

        EstableceSqlc_RegimenFiscal = Sqlc
    End Function

    ''' <summary>
    ''' This catalog is searched by rangoofijo or impuesto. Rows are ordered by impuesto descending
    ''' only, so rows with the same impuesto come back in no guaranteed order.
    ''' </summary>
    Private Function EstableceSqlc_TasaOCuota() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select        "
        Sqlc = Sqlc & " rangoofijo,   "
        Sqlc = Sqlc & " valorminimo,  "
        Sqlc = Sqlc & " valormaximo,  "
        Sqlc = Sqlc & " impuesto,     "
        Sqlc = Sqlc & " factor,       "
        Sqlc = Sqlc & " traslado,     "
        Sqlc = Sqlc & " retencion,    "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia, "
        Sqlc = Sqlc & " fecha_fin_de_vigencia     "
        Sqlc = Sqlc & " From c_tasaocuota "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where rangoofijo Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sqlc = Sqlc & " Or impuesto Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        ' Descending order puts the highest impuesto values first. The grid shows that order as
        ' received, since rows are added sequentially.
        Sqlc = Sqlc & " Order By impuesto desc    "

        EstableceSqlc_TasaOCuota = Sqlc
    End Function

    Private Function EstableceSqlc_TipoDeComprobante() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select "
        Sqlc = Sqlc & " c_tipodecomprobante,       "
        Sqlc = Sqlc & " descripcion,               "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia,  "
        Sqlc = Sqlc & " fecha_fin_de_vigencia      "
        Sqlc = Sqlc & " From c_tipodecomprobante   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_tipodecomprobante Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sqlc = Sqlc & " Order By c_tipodecomprobante  "

        EstableceSqlc_TipoDeComprobante = Sqlc
    End Function

    ''' <summary>
    ''' A one-column catalog, so the filter and the sort both use c_tipofactor.
    ''' </summary>
    Private Function EstableceSqlc_TipoFactor() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select c_tipofactor   "
        Sqlc = Sqlc & " From   c_tipofactor   "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_tipofactor Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sqlc = Sqlc & " Order By c_tipofactor "

        EstableceSqlc_TipoFactor = Sqlc
    End Function

    ''' <summary>
    ''' Same code-or-description search as payment methods. The fisica and moral columns are carried
    ''' along for display.
    ''' </summary>
    Private Function EstableceSqlc_UsoCfdi() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select         "
        Sqlc = Sqlc & " c_usocfdi,     "
        Sqlc = Sqlc & " descripcion,   "
        Sqlc = Sqlc & " fisica,        "
        Sqlc = Sqlc & " moral,         "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia, "
        Sqlc = Sqlc & " fecha_fin_de_vigencia     "
        Sqlc = Sqlc & " From c_usocfdi "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_usocfdi Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        Sqlc = Sqlc & " Order by c_usocfdi        "

        EstableceSqlc_UsoCfdi = Sqlc
    End Function

    ''' <summary>
    ''' Same code-or-description search, ordered by the relation code.
    ''' </summary>
    Private Function EstableceSqlc_TipoRelacion() As String
        Dim Sqlc As String

        Sqlc = ""
        Sqlc = Sqlc & " Select "
        Sqlc = Sqlc & " c_tiporelacion,   "
        Sqlc = Sqlc & " descripcion,      "
        Sqlc = Sqlc & " fecha_inicio_de_vigencia, "
        Sqlc = Sqlc & " fecha_fin_de_vigencia     "
        Sqlc = Sqlc & " From c_tiporelacion       "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sqlc = Sqlc & " Where c_tiporelacion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sqlc = Sqlc & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        Sqlc = Sqlc & " Order by c_tiporelacion   "

        EstableceSqlc_TipoRelacion = Sqlc
    End Function

    ''' <summary>
    ''' Fill sequence shared by every RellenaGridc_ routine: reset the counter, show the wait
    ''' cursor, build the SQL, clear the grid, read rows, then restore the cursor and put the row
    ''' count in the title. On Error sends any runtime failure to ErrorHandler.
    ''' </summary>
    Private Sub RellenaGridc_Aduana()
        On Error GoTo ErrorHandler

        ' The counter is shared state, so it is reset before each read. Otherwise the title and
        ' progress bar would include rows from a previous fill.
        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sqlc As String = EstableceSqlc_Aduana()
        ' The grid is cleared before querying, so re-running with a new filter replaces the rows
        ' instead of appending to them.
        Gridc_Aduana.Rows.Clear()
        Dim sqlCmd1 As SqlCommand = New SqlCommand(Sqlc, Glb_cnnServer)
        Dim reader1 As SqlDataReader = sqlCmd1.ExecuteReader()
        If reader1.HasRows Then
            Do While reader1.Read
                ' A blank end date, or the 1900 placeholder in either day-first or year-first text
                ' form, is shown as an empty cell. Any other value is formatted day-first; for
                ' example, 31 December 2017 becomes "31/12/2017".
                If Trim(reader1("fecha_fin_de_vigencia")) = "" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "01/01/1900" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader1("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If
                ' Values are passed by position, so their order must match the grid's column
                ' order: code, description, start date, end date.
                Gridc_Aduana.Rows.Add(Trim(reader1("c_aduana")),
                                      Trim(reader1("descripcion")),
                                      Format(reader1("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))
                glb_contador = glb_contador + 1
                ' Maximum is raised before Value and always stays one above the counter, so Value
                ' never exceeds Maximum, which ProgressBar rejects. After the third row, Maximum
                ' is 4 and Value is 3.
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        ' Closing the reader releases the shared connection so the next command on Glb_cnnServer
        ' can run.
        reader1.Close()
        sqlCmd1.Dispose()
        ' Jumps the bar to full once reading ends, including when no rows came back, where Value
        ' would otherwise stay where it was.
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The title reports the number of rows loaded, taken from the shared counter.
        Me.Text = "Consultar catalogo de Aduanas ( " & "c_aduana" & " ) (" & glb_contador & ")"
        Exit Sub

ErrorHandler:
        ' The reader is closed only if it was created and is still open, so the shared connection
        ' is not left busy after a failure.
        If reader1 IsNot Nothing AndAlso Not reader1.IsClosed Then reader1.Close()
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        ' Style 16 shows the critical-error icon. The title names the routine that failed.
        MsgBox(Err.Description, 16, "Error ( RellenaGridc_aduana )")
    End Sub

    ''' <summary>
    ''' Follows the same fill sequence, but both dates go into the grid as their trimmed string form
    ''' instead of through the dd/MM/yyyy format. The blank and 1900 end-date check is not applied
    ''' here.
    ''' </summary>
    Private Sub RellenaGridc_ClaveUnidad()
        On Error GoTo ErrorHandler

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sqlc As String = EstableceSqlc_ClaveUnidad()
        Gridc_ClaveUnidad.Rows.Clear()
        Dim sqlCmd1 As SqlCommand = New SqlCommand(Sqlc, Glb_cnnServer)
        Dim reader1 As SqlDataReader = sqlCmd1.ExecuteReader()
        If reader1.HasRows Then
            Do While reader1.Read
                ' Seven values are passed in this order, which must match the seven grid columns.
                Gridc_ClaveUnidad.Rows.Add(Trim(reader1("c_claveunidad")),
                                           Trim(reader1("nombre")),
                                           Trim(reader1("descripcion")),
                                           Trim(reader1("nota")),
                                           Trim(reader1("fecha_inicio_de_vigencia")),
                                           Trim(reader1("fecha_fin_de_vigencia")),
                                           Trim(reader1("simbolo")))
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader1.Close()
        sqlCmd1.Dispose()
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de claves de unidades ( " & "c_claveunidad" & " ) (" & glb_contador & ")"
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, 16, "Error ( RellenaGridc_claveunidad )")
    End Sub

    ''' <summary>
    ''' Same sequence and date handling as the customs fill, applied to payment methods.
    ''' </summary>
    Private Sub RellenaGridc_MetodoPago()
        On Error GoTo ErrorHandler

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sqlc As String = EstableceSqlc_MetodoPago()
        Gridc_MetodoPago.Rows.Clear()
        Dim sqlCmd1 As SqlCommand = New SqlCommand(Sqlc, Glb_cnnServer)
        Dim reader1 As SqlDataReader = sqlCmd1.ExecuteReader()
        If reader1.HasRows Then
            Do While reader1.Read
                If Trim(reader1("fecha_fin_de_vigencia")) = "" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "01/01/1900" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader1("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If
                ' Four values must line up with the grid's code, description, start date and end
                ' date columns.
                Gridc_MetodoPago.Rows.Add(Trim(reader1("c_metodopago")),
                                          Trim(reader1("descripcion")),
                                          Format(reader1("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                          Trim(FechaFinVigencia))
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader1.Close()
        sqlCmd1.Dispose()
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de metodos de pago del SAT ( " & "c_metodopago" & " ) (" & glb_contador & ")"
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, 16, "Error ( RellenaGridc_metodopago )")
    End Sub

    ''' <summary>
    ''' Postal codes have no validity dates, so each row is four code columns copied straight from
    ''' the reader.
    ''' </summary>
    Private Sub RellenaGridc_CodigoPostal()
        On Error GoTo ErrorHandler

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sqlc As String = EstableceSqlc_CodigoPostal()
        Gridc_CodigoPostal.Rows.Clear()
        Dim sqlCmd1 As SqlCommand = New SqlCommand(Sqlc, Glb_cnnServer)
        Dim reader1 As SqlDataReader = sqlCmd1.ExecuteReader()
        If reader1.HasRows Then
            Do While reader1.Read
                ' Column order here is postal code, state, municipality, locality, matching the
                ' grid's layout.
                Gridc_CodigoPostal.Rows.Add(Trim(reader1("c_codigopostal")) _
                             , Trim(reader1("c_estado")) _
                             , Trim(reader1("c_municipio")) _
                                , Trim(reader1("c_localidad")))
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader1.Close()
        sqlCmd1.Dispose()
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        Me.Text = "Consultar catalogo de codigos postales del SAT ( " & "c_codigopostal" & " ) (" & glb_contador & ")"
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, 16, "Error ( RellenaGridc_codigopostal )")
    End Sub

    Private Sub RellenaGridc_NumPedimentoAduana()
        On Error GoTo ErrorHandler

        'El catálogo tiene muy pocos registros por lo tanto no se va a particionar
        glb_contador = 0
        ' The counter reset just above keeps the row count from carrying over from an earlier
        ' fill.
        Me.Cursor = Cursors.WaitCursor
        Dim Sqlc As String = EstableceSqlc_NumPedimentoAduana()
        Gridc_NumPedimentoAduana.Rows.Clear()
        Dim sqlCmd1 As SqlCommand = New SqlCommand(Sqlc, Glb_cnnServer)
        Dim reader1 As SqlDataReader = sqlCmd1.ExecuteReader()
        If reader1.HasRows Then
            Do While reader1.Read
                ' Only the end date gets the blank-or-1900 check and the day-first formatting. The
                ' start date below is passed as trimmed text.
                If Trim(reader1("fecha_fin_de_vigencia")) = "" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "01/01/1900" _
                    Or Trim(reader1("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader1("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If
                ' The query also returns cantidad, but only these five values are placed in the
                ' grid.
                Gridc_NumPedimentoAduana.Rows.Add(Trim(reader1("c_numpedimentoaduana")) _
                                                  , Trim(reader1("patente")) _
                                                  , Trim(reader1("ejercicio")) _
                                                  , Trim(reader1("fecha_inicio_de_vigencia")) _
                                                  , Trim(FechaFinVigencia))
                glb_contador = glb_contador + 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            Loop
        End If
        reader1.Close()
        sqlCmd1.Dispose()
        ' Writes the current date and time into the export button's caption when the load
        ' finishes.
        BtnExportarAExcel.Text = Date.Now
        Barra.Value = Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The count in the title comes from the shared counter, which now holds the number of rows
        ' added.
        Me.Text = "Consultar catalogo de numeros de pedimento de aduanas ( " & "c_numpedimentoaduana" & " ) (" & glb_contador & ")"
        Exit Sub

ErrorHandler:
        Me.Cursor = Cursors.Default
        ' This handler restores the cursor and reports the error. It does not change the progress
        ' bar.
        MsgBox(Err.Description, 16, "Error ( RellenaGridc_numpedimentoaduana )")
    End Sub
End Class
