' Builds SQL SELECT text for several payroll catalogue tables and loads other catalogue tables
' into their grids, using the form's filter box and row-limit box as input. Each EstableceSql
' function joins a column list, an optional Top clause, an optional Like filter over the code and
' description columns, and an Order By into one string, and runs nothing itself. Each RellenaGrid
' procedure gets its query from a matching EstableceSql function, clears its grid, and reads the
' rows through a SqlDataReader on the shared Glb_cnnServer connection. It adds one trimmed grid
' row per record while moving the Barra progress bar. The procedures reuse the form-level
' glb_contador as the row count and FechaFinVigencia as the formatted end date, resetting the
' counter at the start of each load and showing the final count in the form title. Runtime errors
' jump to a local handler that restores the cursor and shows Err.Description in a message box.
Partial Public Class Erp_Busqueda_Cat_Nomina_Sat
    Inherits System.Windows.Forms.Form

#Region "Estableciendo Sql's de consultas a ejecutar"
#Region "c_tipojornada"
    ''' <summary>
    ''' Returns the c_tipojornada query. CboLimiteValoresConsulta and txtFiltrosCatalogos are read
    ''' at the moment of the call, so the caller must set both controls before asking for the text.
    ''' </summary>
    Private Function EstableceSqlc_tipojornada() As String
        'Descripcion:   Cadena para ejecutar una consulta a los registros
        'Recibe:        nada
        'Regresa:       Cadena Generada
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select        "
        ' Top is added only when the limit box holds a number. CInt rounds to even, so 12.5 gives
        ' Top 12 and 13.5 gives Top 14. Empty or non-numeric text leaves the query without a row
        ' limit.
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            Sql = Sql & " Top   " & CInt(CboLimiteValoresConsulta.Text)
        End If
        Sql = Sql & " c_tipojornada,"
        Sql = Sql & " descripcion   "
        Sql = Sql & " From c_tipojornada "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            ' Single quotes are doubled so the filter stays inside the SQL literal: the text ab'c
            ' becomes Like ('%ab''c%'). The % on both sides makes this a contains search, not a
            ' prefix search.
            Sql = Sql & " Where c_tipojornada Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        ' Descending order combined with Top keeps the highest codes. For example, limit 5 with no
        ' filter returns the five largest c_tipojornada values, newest code first.
        Sql = Sql & " Order By c_tipojornada desc    "

        EstableceSqlc_tipojornada = Sql
    End Function

#End Region

#Region "c_tipootropago"
    ''' <summary>
    ''' Returns the c_tipootropago query with its two validity date columns. Limit and filter rules
    ''' are the same as for the c_tipojornada query, but the sort is ascending.
    ''' </summary>
    Private Function EstableceSqlc_tipootropago() As String
        'Descripcion:   Cadena para ejecutar una consulta a los registros
        'Recibe:        nada
        'Regresa:       Cadena Generada
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select "
        If IsNumeric(CboLimiteValoresConsulta.Text) Then
            Sql = Sql & " Top   " & CInt(CboLimiteValoresConsulta.Text)
        End If
        Sql = Sql & " c_tipootropago,    "
        Sql = Sql & " descripcion,       "
        Sql = Sql & " fecha_inicio_de_vigencia, "
        Sql = Sql & " fecha_fin_de_vigencia     "
        Sql = Sql & " From c_tipootropago       "
        ' The Where clause comes before Order By, and SQL Server applies Top after both. So limit
        ' 10 with filter a returns the first ten matching codes in ascending order, not the first
        ' ten rows of the table.
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sql = Sql & " Where c_tipootropago Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sql = Sql & " Order By c_tipootropago   "

        EstableceSqlc_tipootropago = Sql
    End Function
#End Region

#Region "c_riesgopuesto"
    ''' <summary>
    ''' Returns the c_riesgopuesto query. It adds no Top clause, so the limit box has no effect here
    ''' and every row that matches the filter is returned.
    ''' </summary>
    Private Function EstableceSqlc_riesgopuesto() As String
        'Descripcion:   Cadena para ejecutar una consulta a los registros
        'Recibe:        nada
        'Regresa:       Cadena Generada
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select c_riesgopuesto,     "
        Sql = Sql & " descripcion,               "
        Sql = Sql & " fecha_inicio_de_vigencia,  "
        Sql = Sql & " fecha_fin_de_vigencia      "
        Sql = Sql & " From c_riesgopuesto        "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sql = Sql & " Where c_riesgopuesto Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')  "
        End If
        Sql = Sql & " Order By c_riesgopuesto "

        EstableceSqlc_riesgopuesto = Sql
    End Function
#End Region


#Region "c_tipoincapacidad"
    ''' <summary>
    ''' Returns the c_tipoincapacidad query: code and description only, with no Top clause, sorted
    ''' ascending by code.
    ''' </summary>
    Private Function EstableceSqlc_tipoincapacidad() As String
        'Descripcion:   Cadena para ejecutar una consulta a los registros
        'Recibe:        nada
        'Regresa:       Cadena Generada
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select             "
        Sql = Sql & " c_tipoincapacidad, "
        Sql = Sql & " descripcion        "
        Sql = Sql & " From c_tipoincapacidad "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sql = Sql & " Where c_tipoincapacidad Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        Sql = Sql & " Order by c_tipoincapacidad "

        EstableceSqlc_tipoincapacidad = Sql
    End Function
#End Region



#Region "c_tipocontrato"

    ''' <summary>
    ''' Returns the c_tipocontrato query: code and description, with no Top clause, the optional
    ''' contains filter on both columns, and an ascending sort by code.
    ''' </summary>
    Private Function EstableceSqlc_tipocontrato() As String
        'Descripcion:   Cadena para ejecutar una consulta a los registros
        'Recibe:        nada
        'Regresa:       Cadena Generada
        Dim Sql As String

        Sql = ""
        Sql = Sql & " Select c_tipocontrato, "
        Sql = Sql & " descripcion            "
        Sql = Sql & " From c_tipocontrato    "
        If Trim(txtFiltrosCatalogos.Text) <> "" And Trim(txtFiltrosCatalogos.Text) <> "TODOS" And Trim(txtFiltrosCatalogos.Text) <> "TODAS" Then
            Sql = Sql & " Where c_tipocontrato Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
            Sql = Sql & " Or descripcion Like ('%" & Replace(Trim(txtFiltrosCatalogos.Text), "'", "''") & "%')"
        End If
        Sql = Sql & " Order by c_tipocontrato "

        EstableceSqlc_tipocontrato = Sql
    End Function
#End Region


#End Region


#Region "Rellenado de las tablas"

#Region "Bancos"

    ''' <summary>
    ''' Fills Gridc_banco. The query from EstableceSqlc_banco must return c_banco, descripcion,
    ''' nombre_o_razon_social, fecha_inicio_de_vigencia and fecha_fin_de_vigencia, because each
    ''' column is read by name and a missing one raises an error.
    ''' </summary>
    Private Sub RellenaGridc_banco()
        ' From here on, any runtime error jumps to Error_Renamed, including a failed query or a
        ' column value that cannot convert to the declared type.
        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada
        glb_contador = 0

        ' The wait cursor stays on until either the normal path or the error handler sets it back
        ' to Default.
        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_banco()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_banco.Rows.Clear()

        ' ExecuteReader needs Glb_cnnServer to be open; if it is not, the error goes to the
        ' handler. The connection is shared with every other load in this form.
        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        ' With no rows the loop is skipped, so the grid stays empty and the title shows a count of
        ' 0.
        If reader.HasRows Then
            While reader.Read()
                Dim ldato_1 As String = Trim(reader("c_banco"))
                Dim ldato_2 As String = Trim(reader("descripcion"))
                Dim ldato_3 As String = Trim(reader("nombre_o_razon_social"))
                Dim ldato_4_1 As Date = reader("fecha_inicio_de_vigencia")
                Dim ldato_4 As String = Format(ldato_4_1, "dd/MM/yyyy")
                ' Assigning a NULL column value to a DateTime cannot convert and raises an error,
                ' so the load stops in the handler.
                Dim ldato_5_1 As DateTime = reader("fecha_fin_de_vigencia")
                ' The end date is compared as text, so the result depends on how the current
                ' culture prints a date. A 1 January 1900 value that prints as 01/01/1900 or
                ' 1900/01/01 is treated as having no end date and shows an empty cell.
                If Trim(ldato_5_1) = "" Or Trim(ldato_5_1) = "01/01/1900" Or Trim(ldato_5_1) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    ' The raw column is formatted as day/month/four-digit year, the same pattern
                    ' used for the start date.
                    FechaFinVigencia = Format(reader("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If


                ' The value order must match the column order of Gridc_banco, since Rows.Add fills
                ' the cells by position.
                Gridc_banco.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3),
                        Trim(ldato_4),
                        Trim(FechaFinVigencia))


                ' Maximum is kept one above Value so that setting Value never goes past Maximum.
                ' After three rows, Maximum is 4 and Value is 3.
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        ' The reader is closed before returning so the shared connection is free for the next
        ' command.
        reader.Close()
        cmd.Dispose()

        ' Fills the bar at the end. When no rows were read, Maximum keeps whatever value it had
        ' from an earlier load.
        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        ' The title shows how many rows were added, taken from glb_contador.
        Me.Text = "Consultar catalogo de bancos ( c_banco ) (" & glb_contador & ")"
        Exit Sub

' Restores the cursor, fills the bar, closes the reader if it is still open and shows the error
' text. Rows added before the failure stay in the grid.
Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al rellenar la tabla de los bancos")

    End Sub
#End Region

#Region "Estados"
    ''' <summary>
    ''' Fills Gridc_estado with three text columns (c_estado, c_pais, nombre_del_estado) taken from
    ''' EstableceSqlc_estado. There are no date columns, so FechaFinVigencia is not used.
    ''' </summary>
    Private Sub RellenaGridc_estado()

        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada
        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_estado()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_estado.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        ' The reader runs on the shared Glb_cnnServer, just as in the other loads.
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()

                Dim ldato_1 As String = Trim(reader("c_estado"))
                Dim ldato_2 As String = Trim(reader("c_pais"))
                Dim ldato_3 As String = Trim(reader("nombre_del_estado"))


                Gridc_estado.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3))


                ' The same progress rule applies: Maximum stays one ahead of Value while rows
                ' arrive.
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de estados  ( c_claveunidad ) (" & glb_contador & ")"
        Exit Sub

' Restores the cursor and bar, then shows the error. The grid keeps any rows already added.
Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al rellenar la tabla de los estados")

    End Sub
#End Region

#Region "Tipos de deducciones"
    ''' <summary>
    ''' Fills Gridc_tipodeduccion with a code, a description and two validity dates. Columns are
    ''' read by name from the EstableceSqlc_tipodeduccion result.
    ''' </summary>
    Private Sub RellenaGridc_tipodeduccion()

        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada

        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_tipodeduccion()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_tipodeduccion.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()

                Dim ldato_1 As String = Trim(reader("c_tipodeduccion"))
                Dim ldato_2 As String = Trim(reader("descripcion"))
                ' The start date goes through Trim as text and back to Date. The text that Trim
                ' produces has to parse again under the current culture.
                Dim ldato_3_1 As Date = Trim(reader("fecha_inicio_de_vigencia"))
                Dim ldato_3 As String = Format(ldato_3_1, "dd/MM/yyyy")
                Dim ldato_4_1 As DateTime = reader("fecha_fin_de_vigencia")
                ' The same sentinel rule as for banks applies: a 1900-01-01 end date printed in
                ' either listed form shows as an empty cell.
                If Trim(ldato_4_1) = "" Or Trim(ldato_4_1) = "01/01/1900" Or Trim(ldato_4_1) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If


                Gridc_tipodeduccion.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3),
                        Trim(FechaFinVigencia))


                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de deducciones de nomina ( c_tipodeduccion ) (" & glb_contador & ")"
        Exit Sub

' Closes an open reader before showing the message, so later commands on Glb_cnnServer can run.
Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al rellenar la tabla de los tipos de deducciones")

    End Sub
#End Region

#Region "Codigos postales"
    ''' <summary>
    ''' Fills Gridc_CodigoPostal with four text columns: postal code, state, municipality and
    ''' locality.
    ''' </summary>
    Private Sub RellenaGridc_CodigoPostal()

        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada

        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_CodigoPostal()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_CodigoPostal.Rows.Clear()

        ' The query text comes from EstableceSqlc_CodigoPostal. Any row limit or filter it applies
        ' decides how many rows this loop adds.
        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()

                Dim ldato_1 As String = Trim(reader("c_codigopostal"))
                Dim ldato_2 As String = Trim(reader("c_estado"))
                Dim ldato_3 As String = Trim(reader("c_municipio"))
                Dim ldato_4 As String = Trim(reader("c_localidad"))


                Gridc_CodigoPostal.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3),
                        Trim(ldato_4))


                ' The counter, and so the title, counts every row added to the grid.
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        Me.Text = "Consultar catalogo de codigos postales del SAT ( c_codigopostal ) (" & glb_contador & ")"
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al rellenar la tabla de los codigos postales")

    End Sub
#End Region


#Region "Origen de recursos"
    ''' <summary>
    ''' Fills Gridc_origenrecurso with a code and a description per row. The title shows the count
    ''' without a table name in parentheses.
    ''' </summary>
    Private Sub RellenaGridc_origenrecurso()
        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada
        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_origenrecurso()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_origenrecurso.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()
                Dim ldato_1 As String = Trim(reader("c_origenrecurso"))
                Dim ldato_2 As String = Trim(reader("descripcion"))


                Gridc_origenrecurso.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2))
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        Me.Text = ("Consultar catalogo de origenes de recursos para pagos de nomina (" & glb_contador & ")")
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        ' Critical Or OkOnly combines the same two flags that the CType(Critical + OkOnly) form
        ' builds in the other handlers.
        MsgBox(Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error al rellenar tipos de origenes de recursos")
    End Sub
#End Region

#Region "Tipos de regimenes de nominas"
    ''' <summary>
    ''' Fills Gridc_tiporegimen with a code, a description and validity dates from
    ''' EstableceSqlc_tiporegimen.
    ''' </summary>
    Private Sub RellenaGridc_tiporegimen()
        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada
        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_tiporegimen()

        'Limpiando  el control para que no guarde datos anteriores
        Gridc_tiporegimen.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()
                Dim ldato_1 As String = Trim(reader("c_tiporegimen"))
                Dim ldato_2 As String = Trim(reader("descripcion"))
                ' The start date is kept as a Date with no format pattern applied. Trim in
                ' Rows.Add turns it into the culture's default date text, not dd/MM/yyyy.
                Dim ldato_3 As Date = Trim(reader("fecha_inicio_de_vigencia"))
                Dim ldato_4_1 As DateTime = reader("fecha_fin_de_vigencia")
                ' A 1900-01-01 end date that prints in either listed form becomes an empty cell.
                ' Any other date is formatted day/month/year.
                If Trim(ldato_4_1) = "" Or Trim(ldato_4_1) = "01/01/1900" Or Trim(ldato_4_1) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If


                Gridc_tiporegimen.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3),
                        Trim(FechaFinVigencia))
                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        ' The title is built in two steps, with the count and the closing parenthesis added on the
        ' next line.
        Me.Text = "Consultar catalogo de tipos de regimenes de nomina del sat ( c_tiporegimen ) ("
        Me.Text = Me.Text & glb_contador & ")"
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        ' Closes the reader if the error happened while it was still open.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error al rellenar tipos de regimenes")
    End Sub
#End Region

#Region "Tipos de horas"
    ''' <summary>
    ''' Fills Gridc_tipohoras with a code and a description per row from EstableceSqlc_tipohoras.
    ''' </summary>
    Private Sub RellenaGridc_tipohoras()
        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada
        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_tipohoras()


        'Limpiando  el control para que no guarde datos anteriores
        Gridc_tipohoras.Rows.Clear()


        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()
                Dim ldato_1 As String = Trim(reader("c_tipohoras"))
                Dim ldato_2 As String = Trim(reader("descripcion"))

                Gridc_tipohoras.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2))
                glb_contador += 1
                ' Progress follows the same rule: after n rows, Maximum is n+1 and Value is n.
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        Me.Text = "Consultar catalogo de tipos de horas de trabajo en nominas (" & glb_contador & ")"
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        MsgBox(Err.Description, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Error al rellenar los tipos de horas en trabajos de nomina")
    End Sub
#End Region

#Region "Periodicidades de pagos"
    ''' <summary>
    ''' Fills Gridc_periodicidadpago with a code, a description and validity dates, handled the same
    ''' way as the deduction types.
    ''' </summary>
    Private Sub RellenaGridc_periodicidadpago()

        On Error GoTo Error_Renamed
        '-------------Llenado de los datos del grid-----------------
        'Descripcion:   Carga los registros del Grid
        'Recibe:        nada
        'Regresa:       nada


        glb_contador = 0

        Cursor = Cursors.WaitCursor
        Dim Sql As String = EstableceSqlc_periodicidadpago()


        ' Clears the grid first so that rows from an earlier load do not stay next to the new
        ' ones.
        Gridc_periodicidadpago.Rows.Clear()

        Dim cmd As New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Dim reader As SqlClient.SqlDataReader
        reader = cmd.ExecuteReader

        If reader.HasRows Then
            While reader.Read()
                Dim ldato_1 As String = Trim(reader("c_periodicidadpago"))
                Dim ldato_2 As String = Trim(reader("descripcion"))
                Dim ldato_3_1 As Date = Trim(reader("fecha_inicio_de_vigencia"))
                Dim ldato_3 As String = Format(ldato_3_1, "dd/MM/yyyy")
                Dim ldato_4_1 As DateTime = reader("fecha_fin_de_vigencia")
                ' End dates that print as the 1900-01-01 sentinel are shown as empty. All others
                ' are shown as day/month/four-digit year.
                If Trim(ldato_4_1) = "" Or Trim(ldato_4_1) = "01/01/1900" Or Trim(ldato_4_1) = "1900/01/01" Then
                    FechaFinVigencia = ""
                Else
                    FechaFinVigencia = Format(reader("fecha_fin_de_vigencia"), "dd/MM/yyyy")
                End If


                Gridc_periodicidadpago.Rows.Add(
                        Trim(ldato_1),
                        Trim(ldato_2),
                        Trim(ldato_3),
                        Trim(FechaFinVigencia))

                glb_contador += 1
                Barra.Maximum = glb_contador + 1
                Barra.Value = glb_contador
            End While
        End If

        reader.Close()
        cmd.Dispose()

        Barra.Value = Barra.Maximum
        Cursor = Cursors.Default
        ' The title names the catalogue and ends with the number of rows loaded.
        Me.Text = "Consultar catalogo de periodicidades de pago del SAT ( c_periodicidadpago ) ("
        Me.Text = Me.Text & glb_contador & ")"
        Exit Sub

Error_Renamed:
        Cursor = Cursors.Default
        Barra.Value = Barra.Maximum
        ' Closes any open reader before showing the message, leaving the shared connection usable
        ' for the next load.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle), "Error al consultar periodicidades de pagos")
    End Sub
#End Region

#End Region

End Class
