' Fills the form's SAT catalogue grids (countries, customs patents, payment forms, tax factor
' types, CFDI uses, currencies, relation types, voucher types and taxes) from the database, with
' one method per grid. Each method gets its query text from the matching EstableceSql method,
' clears its grid, reads the records through a SqlDataReader on the shared Glb_cnnServer
' connection and adds one grid row per record. The shared glb_contador counts the rows, drives the
' Barra progress bar and sets the row count in the form caption, so it is reset at the start of
' every method. Dates are shown as dd/MM/yyyy, and end dates that are blank or 01/01/1900 in
' either order are shown as empty. Any error jumps to a handler that restores the cursor, fills
' the bar and shows the error text in a message box.
Imports System.Data.SqlClient

Partial Public Class Erp_Catalogos_Sat_Cfdi_3_3
    Inherits System.Windows.Forms.Form

    Private Sub RellenaGridc_Pais()
        ' Any runtime error from here on, including a failed query or a missing column name, jumps
        ' to Err_Renamed instead of leaving the method.
        On Error GoTo Err_Renamed

        ' The counter is shared with the other grid methods, so it must start at zero here or the
        ' caption would carry the previous catalogue's count.
        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_Pais()
        ' The grid is cleared before the query runs, so if the query fails the grid stays empty
        ' rather than showing old rows.
        Gridc_Pais.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        ' ExecuteReader needs Glb_cnnServer to be open already, and the reader holds that
        ' connection until it is closed further down.
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' The values are passed by position, so their order must match the grid's column
                ' order; Trim turns each field into a string without outer spaces.
                Gridc_Pais.Rows.Add(Trim(Reader.Item("c_pais")),
                                      Trim(Reader.Item("descripcion")),
                                      Trim(Reader.Item("formatodecodigopostal")),
                                      Trim(Reader.Item("formatoderegistrodeidentidadtributaria")),
                                      Trim(Reader.Item("validaciondelregistrodeidentidadtributaria")),
                                      Trim(Reader.Item("agrupaciones")))
                glb_contador = glb_contador + 1
                ' Maximum is kept one above the count so Value never goes past it while rows are
                ' still arriving; after 3 rows Maximum is 4 and Value is 3.
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        ' The reader must be closed before another command runs on the same connection, because a
        ' SqlConnection allows only one open reader unless multiple active result sets are
        ' enabled.
        Reader.Close()
        Cmd.Dispose()
        ' This fills the bar at the end; with zero rows Maximum keeps its earlier value and Value
        ' is set to it.
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption shows the number of rows loaded, for example "(245)" after 245 records.
        Me.Text = "Consultar catalogo de paises de pago del SAT ( c_pais ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        ' The handler closes the reader and disposes the command only if they were created, so the
        ' connection is free for the next grid load.
        If Reader IsNot Nothing Then Reader.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        ' Err.Description gives the runtime error text, and the method name in the title shows
        ' which grid load failed.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_Pais )")
    End Sub
    Private Sub RellenaGridc_PatenteAduanal()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_PatenteAduanal()
        Gridc_PatenteAduanal.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' An end date that is blank, or 01/01/1900 in either day-first or year-first text,
                ' is shown as an empty cell; the comparison is made on the value's text after
                ' Trim.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    ' FechaFinVigencia is set on every row before it is used, so no value carries
                    ' over from the previous record.
                    FechaFinVigencia = ""
                Else
                    ' Any other end date is formatted day first, so 31 December 2022 shows as
                    ' 31/12/2022.
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' The start date here is only trimmed and not formatted, so it appears as the
                ' value's default text conversion rather than as dd/MM/yyyy like the other grids.
                Gridc_PatenteAduanal.Rows.Add(Trim(Reader.Item("c_patenteaduanal")),
                                   Trim(Reader.Item("fecha_inicio_de_vigencia")),
                              Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' Same count caption pattern as the country grid, here for the customs patent catalogue.
        Me.Text = "Consultar catalogo de Aduanas ( c_patenteaduanal ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        If Reader IsNot Nothing Then Reader.Close()
        If Cmd IsNot Nothing Then Cmd.Dispose()
        ' Like the country loader, this handler closes any open reader and disposes the command
        ' before it shows the error.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_patenteaduanal )")
    End Sub
    Private Sub RellenaGridc_FormaPago()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_FormaPago()
        Gridc_FormaPago.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Same end-date rule as the customs patent grid: blank or 01/01/1900 text gives an
                ' empty cell.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' Fifteen values in grid column order; the start date is formatted as dd/MM/yyyy
                ' and the end date is the text worked out above.
                Gridc_FormaPago.Rows.Add(Trim(Reader.Item("c_formapago")),
                                      Trim(Reader.Item("descripcion")),
                                      Trim(Reader.Item("bancarizado")),
                                      Trim(Reader.Item("numerodeoperacion")),
                                      Trim(Reader.Item("rfcdelemisordelacuentaordenante")),
                                      Trim(Reader.Item("cuentaordenante")),
                                      Trim(Reader.Item("patronparacuentaordenante")),
                                      Trim(Reader.Item("rfcdelemisorcuentadebeneficiario")),
                                      Trim(Reader.Item("CuentaDeBeneficiario")),
                                      Trim(Reader.Item("patronparacuentabeneficiaria")),
                                      Trim(Reader.Item("tipocadenapago")),
                                      Trim(Reader.Item("nombredelbancoemisordelacuentaordenante")),
                                      Trim(Reader.Item("basico")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                ' As in the other loaders, Maximum stays one above Value until the final fill
                ' after the loop.
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de formas de pago del SAT ( c_formapago ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        ' This handler only resets the cursor and the bar and shows the message; it does not close
        ' the reader or dispose the command.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_formapago )")
    End Sub
    Private Sub RellenaGridc_TipoFactor()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_TipoFactor()
        Gridc_TipoFactor.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' This catalogue has a single column, so each record adds a one-cell row holding
                ' the trimmed c_tipofactor value.
                Gridc_TipoFactor.Rows.Add(Trim(Reader.Item("c_tipofactor")))
                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption count is the number of tax factor types read.
        Me.Text = "Consultar catalogo de tipo factor  ( c_tipofactor ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        ' As in the payment form loader, the handler resets the UI and reports the error without
        ' closing the reader.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_tipofactor )")
    End Sub
    Private Sub RellenaGridc_UsoCfdi()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_UsoCfdi()
        Gridc_UsoCfdi.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Blank or 01/01/1900 end dates become an empty cell; any other value is formatted
                ' below.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' The fisica and moral columns are shown as trimmed text, followed by the two
                ' vigencia dates in dd/MM/yyyy form.
                Gridc_UsoCfdi.Rows.Add(Trim(Reader.Item("c_usocfdi")),
                                      Trim(Reader.Item("descripcion")),
                                      Trim(Reader.Item("fisica")),
                                      Trim(Reader.Item("moral")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption count is the number of CFDI uses loaded.
        Me.Text = "Consultar catalogo de usos de cfdi ( c_usoCfdi ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_usocfdi )")
    End Sub
    Private Sub RellenaGridc_Moneda()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_Moneda()
        Gridc_Moneda.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Same end-date rule as the other dated catalogues.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' The decimales and porcentajeVariacion values are shown as trimmed text, not as
                ' numbers, so any numeric formatting comes from their default text conversion.
                Gridc_Moneda.Rows.Add(Trim(Reader.Item("c_moneda")),
                                      Trim(Reader.Item("descripcion")),
                                      Trim(Reader.Item("decimales")),
                                      Trim(Reader.Item("porcentajeVariacion")),
                                      Trim(Reader.Item("basico")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption count is the number of currencies loaded.
        Me.Text = "Consultar catalogo de monedas ( c_moneda ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_moneda )")
    End Sub
    Private Sub RellenaGridc_TipoRelacion()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_TipoRelacion()
        Gridc_TipoRelacion.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Same end-date rule: blank or 01/01/1900 text shows as an empty cell.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' Four columns: key, description, start date as dd/MM/yyyy and the end date text
                ' from above.
                Gridc_TipoRelacion.Rows.Add(Trim(Reader.Item("c_tiporelacion")),
                                      Trim(Reader.Item("descripcion")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption count is the number of relation types loaded.
        Me.Text = "Consultar catalogo de tipos de relacion de Cfdi ( c_tiporelacion ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_tiporelacion )")
    End Sub
    Private Sub RellenaGridc_TipoDeComprobante()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_TipoDeComprobante()
        Gridc_TipoDeComprobante.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Same end-date rule as the other dated catalogues.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' Same four-column layout as the relation type grid, keyed by c_tipodecomprobante.
                Gridc_TipoDeComprobante.Rows.Add(Trim(Reader.Item("c_tipodecomprobante")),
                                      Trim(Reader.Item("descripcion")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption names c_tipodecomprobante and appends the number of rows loaded.
        Me.Text = "Consultar catalogo de tipos de relacion de Cfdi ( c_tipodecomprobante ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_tipodecomprobante )")
    End Sub
    Private Sub RellenaGridc_Impuesto()
        On Error GoTo Err_Renamed

        glb_contador = 0
        Me.Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = EstableceSqlc_Impuesto()
        Gridc_Impuesto.Rows.Clear()
        Dim Cmd As New SqlCommand(Sql, Glb_cnnServer)
        Dim Reader As SqlDataReader = Cmd.ExecuteReader
        If Reader.HasRows Then
            Do While Reader.Read()
                ' Same end-date rule as the other dated catalogues.
                If Trim(Reader.Item("fecha_fin_de_vigencia")) = "" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "01/01/1900" Or Trim(Reader.Item("fecha_fin_de_vigencia")) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(Reader.Item("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If

                ' Eight columns in grid order: key, description, the retencion and traslado
                ' fields, the local or federal field, the entity it applies to, then the two
                ' dates.
                Gridc_Impuesto.Rows.Add(Trim(Reader.Item("c_impuesto")),
                                      Trim(Reader.Item("descripcion")),
                                      Trim(Reader.Item("retencion")),
                                      Trim(Reader.Item("traslado")),
                                        Trim(Reader.Item("localofederal")),
                                       Trim(Reader.Item("entidadenlaqueaplica")),
                                      Format(Reader.Item("fecha_inicio_de_vigencia"), "dd/MM/yyyy"),
                                      Trim(FechaFinVigencia))

                ' The shared counter goes up once per added row and drives both the bar and the
                ' caption.
                glb_contador = glb_contador + 1
                Me.Barra.Maximum = glb_contador + 1
                Me.Barra.Value = glb_contador

            Loop
        End If
        Reader.Close()
        Cmd.Dispose()
        Me.Barra.Value = Me.Barra.Maximum
        Me.Cursor = Cursors.Default
        ' The caption names c_impuesto and appends the number of tax rows loaded.
        Me.Text = "Consultar catalogo de tipos de relacion de Cfdi ( c_impuesto ) (" & glb_contador & ")"
        Exit Sub
Err_Renamed:
        Me.Cursor = Cursors.Default
        Me.Barra.Value = Me.Barra.Maximum
        ' As in the other later loaders, the handler restores the cursor and the bar and shows the
        ' error under this method's name.
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( RellenaGridc_impuesto )")
    End Sub

End Class
