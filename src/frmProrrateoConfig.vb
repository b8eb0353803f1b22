' Configures how payroll expense for the current company (Glb_Id_Empresa) is split among branches:
' percentage schemes per branch, the employees who are spread with a scheme, and the expense
' accounts that take part. On load the grids are built first, then schemes, employees and accounts
' are read in that order, because the employee combo takes its keys from the scheme list. Choosing
' a scheme copies its branch percentages into the dtSucursales working table. Edits, proposals and
' new schemes change only that table and the grid until they are published through Erp_Prorrateo.
' The shared flag bCargando silences the balance and change handlers while grids are being
' refilled.
Option Explicit On

Imports System.Data.SqlClient

Public Class frmProrrateoConfig

    '/////////////////////////////////////////////////////////////////
    ' Paleta de colores de la pantalla
    '/////////////////////////////////////////////////////////////////
    Private ReadOnly Tinta As Color = Color.FromArgb(28, 61, 82)
    Private ReadOnly TintaSuave As Color = Color.FromArgb(108, 124, 138)
    Private ReadOnly Linea As Color = Color.FromArgb(216, 224, 230)
    Private ReadOnly Panel As Color = Color.FromArgb(245, 247, 249)
    ''' <summary>
    ''' Cuadra and NoCuadra color the balance label, the publish panel and the save buttons by
    ''' whether the split adds up. Propuesto colors the bars once a proposal has been loaded, and
    ''' Apagado marks disabled buttons.
    ''' </summary>
    Private ReadOnly Cuadra As Color = Color.FromArgb(14, 124, 90)
    Private ReadOnly NoCuadra As Color = Color.FromArgb(179, 56, 28)
    Private ReadOnly Propuesto As Color = Color.FromArgb(201, 162, 39)
    Private ReadOnly Apagado As Color = Color.FromArgb(184, 198, 208)

    '/////////////////////////////////////////////////////////////////
    ' Variables de la pantalla
    '/////////////////////////////////////////////////////////////////
    Private sClaveActual As String = ""
    ''' <summary>
    ''' Only changes the publish button's caption. It is set after CargaDetalleEsquema in
    ''' CmdNuevoEsquema_Click, because that load always resets it to False.
    ''' </summary>
    Private bEsquemaNuevo As Boolean = False
    ''' <summary>
    ''' While True, RecalculaBalanza, both CellValueChanged handlers and the employee
    ''' SelectionChanged handler do nothing. Every load sets it first and clears it on exit,
    ''' including on its error path.
    ''' </summary>
    Private bCargando As Boolean = False
    ''' <summary>
    ''' True between a computed proposal and publishing or reloading. It paints the bars in
    ''' Propuesto, and it makes CmdPublicar send the chosen source and reference month instead of
    ''' MANUAL.
    ''' </summary>
    Private bHayPropuesta As Boolean = False
    ''' <summary>
    ''' Counted by PintaDetalle whether or not the zero branches are shown. It drives the caption
    ''' and enabled state of ChkMostrarCeros.
    ''' </summary>
    Private iSucursalesEnCero As Integer = 0
    ''' <summary>
    ''' Working copy of the selected scheme, one row per active branch. The balance, publishing and
    ''' proposals all read this table, not the grid, so grid edits must be flushed into it first.
    ''' </summary>
    Private dtSucursales As DataTable
    ''' <summary>
    ''' Cache of every VIGENTE scheme's branch percentages, read once per CargaEsquemas. The
    ''' employee card and the "use the scheme's %" button read it without going back to the
    ''' database.
    ''' </summary>
    Private dtEsquemasDet As DataTable
    ''' <summary>
    ''' Row indexes of edited employee rows. They stay valid only until CargaEmpleados rebuilds the
    ''' grid, which is why that method clears the list.
    ''' </summary>
    Private EmpleadosSucios As New List(Of Integer)
    Private CuentasSucias As New List(Of Integer)


    Private Sub frmProrrateoConfig_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Form_Load

        LblTitulo.Text = "Prorrateo de nomina de " & Trim(Glb_Id_Empresa)
        LblSubtitulo.Text = "Define como se reparte el gasto de nomina entre las sucursales"

        'El mes y año que se proponen: el mes pasado
        Dim dFechaRef As Date
        Dim iMes As Integer

        ' Months are added in order 1 to 12. The text chosen here is turned back into a number by
        ' NumeroMes when proposing and publishing.
        For iMes = 1 To 12
            CboMesProp.Items.Add(NombreMes(iMes))
        Next

        ' The default reference is last month. For example, on a day in January this gives
        ' December, and the year is taken from the same shifted date, so it is the previous year.
        dFechaRef = DateAdd(DateInterval.Month, -1, Date.Today())
        CboMesProp.Text = NombreMes(Month(dFechaRef))
        TxtEjercicioProp.Text = Year(dFechaRef).ToString()

        ' Index 0 maps to the source LITROS and index 1 to VENTAS, both in CmdProponer_Click and
        ' in CmdPublicar_Click. The order of these two items must not change.
        CboFuente.Items.AddRange(New Object() {"los litros vendidos", "las ventas"})
        CboFuente.SelectedIndex = 0

        'La estructura de los grids, la que arma el codigo
        ArmaGridEsquemas()
        ArmaGridDetalle()
        ArmaGridEmpleados()
        ArmaGridCuentas()

        'Y los datos
        CargaEsquemas()
        ' CargaEmpleados must follow CargaEsquemas because it fills the scheme combo and filter
        ' from GridEsquemas' rows. All the Arma calls above must run before any load, because the
        ' loads address columns by name.
        CargaEmpleados()
        CargaCuentas()

        Exit Sub

Err_Form_Load:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al abrir la pantalla")
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Estilo comun de los grids: encabezados blancos y la seleccion
    ' en azul suave
    '/////////////////////////////////////////////////////////////////
    Private Sub EstiloGrid(ByVal g As DataGridView)
        g.ColumnHeadersDefaultCellStyle.BackColor = Color.White
        g.ColumnHeadersDefaultCellStyle.ForeColor = TintaSuave
        g.ColumnHeadersDefaultCellStyle.Font = New Font("Segoe UI", 8.5!, FontStyle.Regular)
        g.ColumnHeadersDefaultCellStyle.Padding = New Padding(10, 0, 10, 0)
        g.ColumnHeadersDefaultCellStyle.SelectionBackColor = Color.White

        g.DefaultCellStyle.Font = New Font("Segoe UI", 9.75!)
        g.DefaultCellStyle.ForeColor = Tinta
        g.DefaultCellStyle.Padding = New Padding(10, 0, 10, 0)
        g.DefaultCellStyle.SelectionBackColor = Color.FromArgb(226, 236, 243)
        g.DefaultCellStyle.SelectionForeColor = Tinta

        g.GridColor = Linea
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Lista de esquemas
    '/////////////////////////////////////////////////////////////////
    Private Sub ArmaGridEsquemas()
        ' Only Tarjeta is visible. The hidden columns hold the key, name, version and usage count
        ' that GridEsquemas_CellPainting reads to draw each card. Clearing first lets the method
        ' run again without duplicating columns.
        GridEsquemas.Columns.Clear()
        GridEsquemas.Columns.Add(ColTexto("Tarjeta", "", 260))
        GridEsquemas.Columns.Add(ColOculta("Clave"))
        GridEsquemas.Columns.Add(ColOculta("Nombre"))
        GridEsquemas.Columns.Add(ColOculta("Version"))
        GridEsquemas.Columns.Add(ColOculta("Usos"))
        GridEsquemas.Columns("Tarjeta").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' Selection colors are neutral here because the card painter draws its own selection, a
        ' white background with a dark left stripe.
        GridEsquemas.DefaultCellStyle.SelectionBackColor = Color.White
        GridEsquemas.DefaultCellStyle.SelectionForeColor = Tinta
    End Sub

    ''' <summary>
    ''' Builds a read-only, non-sortable text column. Editable columns such as Porcentaje are built
    ''' by hand or have ReadOnly reset afterwards.
    ''' </summary>
    Private Function ColTexto(ByVal nombre As String, ByVal titulo As String, ByVal ancho As Integer) As DataGridViewTextBoxColumn
        Dim c As New DataGridViewTextBoxColumn
        c.Name = nombre
        c.HeaderText = titulo
        c.Width = ancho
        c.ReadOnly = True
        c.SortMode = DataGridViewColumnSortMode.NotSortable
        Return c
    End Function

    ''' <summary>
    ''' A hidden column that serves only to carry a value on each row.
    ''' </summary>
    Private Function ColOculta(ByVal nombre As String) As DataGridViewTextBoxColumn
        Dim c As New DataGridViewTextBoxColumn
        c.Name = nombre
        c.Visible = False
        Return c
    End Function

    'Cada esquema se pinta como una tarjeta: la clave, cuantos
    'empleados lo usan y su version
    Private Sub GridEsquemas_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles GridEsquemas.CellPainting
        ' Header cells and row-header cells have index -1 and keep the grid's default painting.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If GridEsquemas.Columns(e.ColumnIndex).Name <> "Tarjeta" Then Exit Sub

        Dim f As DataGridViewRow = GridEsquemas.Rows(e.RowIndex)
        Dim sClave As String = "" & f.Cells("Clave").Value
        Dim sNombre As String = "" & f.Cells("Nombre").Value
        ' Val of an empty string gives 0, so a row with blank cells shows 0 employees and version
        ' 0 instead of failing.
        Dim iUsos As Integer = Val("" & f.Cells("Usos").Value)
        Dim iVersion As Integer = Val("" & f.Cells("Version").Value)
        Dim bSel As Boolean = f.Selected

        ' The background is painted first and then covered: white for the selected card, the Panel
        ' gray for the rest.
        e.PaintBackground(e.CellBounds, False)

        Using br As New SolidBrush(If(bSel, Color.White, Panel))
            e.Graphics.FillRectangle(br, e.CellBounds)
        End Using

        ' A 3-pixel stripe on the left edge marks the selected card.
        If bSel Then
            Using b As New SolidBrush(Tinta)
                e.Graphics.FillRectangle(b, e.CellBounds.X, e.CellBounds.Y, 3, e.CellBounds.Height)
            End Using
        End If

        'La linea de abajo separa las tarjetas: reemplaza a las
        'lineas cuadradas de un grid normal
        Using p As New Pen(Linea)
            e.Graphics.DrawLine(p, e.CellBounds.X + 16, e.CellBounds.Bottom - 1, e.CellBounds.Right - 8, e.CellBounds.Bottom - 1)
        End Using

        Using f1 As New Font("Segoe UI Semibold", 10.0!), f2 As New Font("Segoe UI", 8.25!)
            Using bp As New SolidBrush(Tinta), bs As New SolidBrush(TintaSuave)
                e.Graphics.DrawString(sClave, f1, bp, e.CellBounds.X + 16, e.CellBounds.Y + 6)
                ' Example: Usos 1 and Version 3 give "1 empleado, version 3", and Usos 4 gives "4
                ' empleados, version 3". The next line replaces the text when Usos is 0.
                Dim sLinea As String = If(iUsos = 1, "1 empleado", CStr(iUsos) & " empleados") & ", version " & CStr(iVersion)
                If iUsos = 0 Then sLinea = "sin empleados asignados, version " & CStr(iVersion)
                e.Graphics.DrawString(sLinea, f2, bs, e.CellBounds.X + 17, e.CellBounds.Y + 25)
            End Using
        End Using

        ' Marking the event handled stops the grid from painting the cell's (empty) value and
        ' default border over the card.
        e.Handled = True
    End Sub

    Private Sub CargaEsquemas()
        On Error GoTo Err_CargaEsquemas

        Dim sSql As String
        sSql = ""
        ' Usos counts only employee rows with Activo = 1 that point at the key. Ordering by Usos
        ' descending puts the most used scheme first, and CmdAgregarEmpleado_Click relies on that
        ' row 0.
        sSql = sSql & " Select q.Clave, q.Nombre, q.Version, q.Fuente, q.VigenteDesde, q.MesReferencia, "
        sSql = sSql & " (Select Count(*) From Nom_ProrrateoEmpleado pe "
        sSql = sSql & "  Where pe.Id_Empresa = q.Id_Empresa And pe.Clave = q.Clave And pe.Activo = 1) as Usos "
        sSql = sSql & " From Nom_ProrrateoEsquema q "
        sSql = sSql & " Where q.Id_Empresa = @Empresa And q.Estatus = 'VIGENTE' "
        sSql = sSql & " Order By Usos Desc, q.Clave "
        Dim cmm As New SqlCommand(sSql, Glb_cnnServer)
        cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        Dim rs As SqlDataReader = cmm.ExecuteReader()
        GridEsquemas.Rows.Clear()
        Do While rs.Read
            ' The first value fills Tarjeta with an empty string; the card is painted from the
            ' hidden values that follow.
            GridEsquemas.Rows.Add("", Trim("" & rs("Clave")), Trim("" & rs("Nombre")), rs("Version"), rs("Usos"))
        Loop
        rs.Close()

        'Las sucursales de cada esquema vigente, para la ficha
        'de los empleados
        CargaCacheEsquemas()

        ' The scheme cache above is refreshed before any detail or employee card is drawn, since
        ' MuestraFicha reads it.
        LblLista.Text = "Esquemas vigentes (" & GridEsquemas.Rows.Count & ")"

        ' With schemes, the first (most used) card is selected and its detail loaded explicitly.
        ' Without schemes, the detail panels are hidden and the message names the other companies
        ' that do have schemes, if any.
        If GridEsquemas.Rows.Count > 0 Then
            MuestraVacio(False, "")
            GridEsquemas.Rows(0).Selected = True
            CargaDetalleEsquema(Trim("" & GridEsquemas.Rows(0).Cells("Clave").Value))
        Else
            Dim sOtras As String = OtrasEmpresasConEsquemas()
            MuestraVacio(True, Trim(Glb_Id_Empresa) & " todavia no tiene esquemas de reparto." & vbCrLf & vbCrLf &
                        If(Len(sOtras) > 0, "La configuracion cargada es de " & sOtras & ". Cambia de empresa arriba a la izquierda," & vbCrLf &
                        "o crea aqui el primer esquema de " & Trim(Glb_Id_Empresa) & ".",
                        "Crea el primer esquema con el boton de abajo a la izquierda."))
        End If
        Exit Sub

Err_CargaEsquemas:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al leer los esquemas")
    End Sub

    Private Sub GridEsquemas_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridEsquemas.SelectionChanged
        ' Comparing against sClaveActual keeps a repeated selection event for the same scheme from
        ' reloading it, which would replace dtSucursales and drop unpublished edits. Invalidate
        ' repaints every card so the previously selected one loses its stripe.
        If GridEsquemas.CurrentRow Is Nothing Then Exit Sub
        Dim sClave As String = Trim("" & GridEsquemas.CurrentRow.Cells("Clave").Value)
        If Len(sClave) > 0 And sClave <> sClaveActual Then
            CargaDetalleEsquema(sClave)
        End If
        GridEsquemas.Invalidate()
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Detalle del esquema: lo que toca a cada sucursal
    '/////////////////////////////////////////////////////////////////
    Private Sub ArmaGridDetalle()
        ' Column order matters. PintaDetalle adds rows positionally as Sucursal, Porcentaje, Peso,
        ' Ejemplo, Referencia.
        GridDetEsq.Columns.Clear()
        EstiloGrid(GridDetEsq)

        Dim cSuc As DataGridViewTextBoxColumn = ColTexto("Sucursal", "Sucursal", 190)
        cSuc.FillWeight = 130
        GridDetEsq.Columns.Add(cSuc)

        Dim cPct As New DataGridViewTextBoxColumn
        cPct.Name = "Porcentaje"
        cPct.HeaderText = "Porcentaje"
        cPct.FillWeight = 70
        cPct.DefaultCellStyle.Font = New Font("Consolas", 10.5!)
        cPct.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        cPct.DefaultCellStyle.BackColor = Color.FromArgb(252, 253, 254)
        cPct.SortMode = DataGridViewColumnSortMode.NotSortable
        GridDetEsq.Columns.Add(cPct)

        'El porcentaje hecho barra: la barra se pinta en
        'GridDetEsq_CellPainting
        Dim cPeso As DataGridViewTextBoxColumn = ColTexto("Peso", "", 200)
        cPeso.FillWeight = 150
        GridDetEsq.Columns.Add(cPeso)

        'El ejemplo: de cada $100,000 le toca exactamente un
        'porcentaje, asi se lee sin hacer cuentas
        Dim cEj As DataGridViewTextBoxColumn = ColTexto("Ejemplo", "De cada $100,000 le tocan", 150)
        cEj.FillWeight = 110
        cEj.DefaultCellStyle.Font = New Font("Consolas", 9.75!)
        cEj.DefaultCellStyle.ForeColor = TintaSuave
        cEj.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDetEsq.Columns.Add(cEj)

        Dim cRef As DataGridViewTextBoxColumn = ColTexto("Referencia", "Litros o ventas del mes", 140)
        cRef.FillWeight = 110
        cRef.DefaultCellStyle.Font = New Font("Consolas", 9.75!)
        cRef.DefaultCellStyle.ForeColor = TintaSuave
        cRef.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GridDetEsq.Columns.Add(cRef)

        GridDetEsq.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Porcentaje is the only editable column. GridDetEsq_CellEndEdit clamps and reformats
        ' whatever is typed there.
        GridDetEsq.Columns("Porcentaje").ReadOnly = False
    End Sub

    'La barra se dibuja dentro de la columna Peso.
    'La barra mide con la sucursal de mayor porcentaje, asi que
    'las proporciones se ven de un vistazo
    Private Sub GridDetEsq_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles GridDetEsq.CellPainting
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If GridDetEsq.Columns(e.ColumnIndex).Name <> "Peso" Then Exit Sub

        ' Only background and border are painted, so the cell's empty text and its focus rectangle
        ' don't cover the bar.
        e.Paint(e.CellBounds, DataGridViewPaintParts.Background Or DataGridViewPaintParts.Border)

        Dim dPct As Decimal = 0
        Decimal.TryParse("" & GridDetEsq.Rows(e.RowIndex).Cells("Porcentaje").Value, dPct)

        ' The largest percentage is rescanned over the grid's rows each time a Peso cell is
        ' painted. The longest bar therefore always belongs to the largest row on screen, hidden
        ' zero branches aside.
        Dim dMax As Decimal = 0
        For Each f As DataGridViewRow In GridDetEsq.Rows
            Dim dV As Decimal = 0
            Decimal.TryParse("" & f.Cells("Porcentaje").Value, dV)
            If dV > dMax Then dMax = dV
        Next

        If dPct > 0 AndAlso dMax > 0 Then
            ' Example: a 224-pixel cell leaves 200 pixels of track. A branch at 25 when the
            ' maximum is 50 gets 100 pixels, the maximum row gets 200, and any positive share gets
            ' at least 2 pixels.
            Dim iAncho As Integer = CInt((e.CellBounds.Width - 24) * (dPct / dMax))
            Dim r As New Rectangle(e.CellBounds.X + 2, e.CellBounds.Y + 9, Math.Max(iAncho, 2), 11)
            ' The bar is gold while a proposal is on screen and steel blue for published figures.
            Using br As New SolidBrush(If(bHayPropuesta, Propuesto, Color.FromArgb(120, 160, 190)))
                e.Graphics.FillRectangle(br, r)
            End Using
        End If

        e.Handled = True
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Con la tabla de sucursales se dibuja el detalle. Una sola
    ' consulta, las sucursales en cero ya vienen por LEFT JOIN.
    '/////////////////////////////////////////////////////////////////
    Private Sub CargaDetalleEsquema(ByVal Clave As String)
        On Error GoTo Err_CargaDetalleEsquema

        ' Loading discards any proposal and marks the scheme as existing. bCargando keeps
        ' RecalculaBalanza quiet until both queries and the grid are complete.
        bCargando = True
        sClaveActual = Clave
        bEsquemaNuevo = False
        bHayPropuesta = False

        Dim sSql As String
        sSql = ""
        ' The LEFT JOINs start from the active branches with cve_Tipo = 1, so each appears once. A
        ' branch gets 0 when the scheme has no detail row for it or the key has no VIGENTE version
        ' at all. Branches in the detail that are no longer active don't appear. Rows come highest
        ' percentage first.
        sSql = sSql & " Select s.id_sucursal, Coalesce(dt.Porcentaje, 0) as Porcentaje, "
        sSql = sSql & " Coalesce(dt.ValorReferencia, 0) as ValorReferencia "
        sSql = sSql & " From Gob_Sucursales s "
        sSql = sSql & " Left Join Nom_ProrrateoEsquema q "
        sSql = sSql & "   On q.Id_Empresa = @Empresa And q.Clave = @Clave And q.Estatus = 'VIGENTE' "
        sSql = sSql & " Left Join Nom_ProrrateoEsquemaDet dt "
        sSql = sSql & "   On dt.Id_Esquema = q.Id_Esquema And dt.Id_Sucursal = s.id_sucursal "
        sSql = sSql & " Where s.cve_Tipo = 1 And Upper(RTrim(s.Estatus)) = 'ACTIVO' "
        sSql = sSql & " Order By Coalesce(dt.Porcentaje, 0) Desc, s.id_sucursal "

        Dim cmmDet As New SqlCommand(sSql, Glb_cnnServer)
        cmmDet.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        cmmDet.Parameters.AddWithValue("@Clave", Trim(Clave))
        ' A new table replaces the working copy, so unpublished edits made to the previously
        ' selected scheme are lost at this point.
        dtSucursales = New DataTable
        Dim adp As New SqlDataAdapter(cmmDet)
        adp.Fill(dtSucursales)

        Dim sSqlEsq As String
        sSqlEsq = ""
        sSqlEsq = sSqlEsq & " Select Top 1 Nombre, Version, Fuente, VigenteDesde, Id_Usuario, Motivo "
        sSqlEsq = sSqlEsq & " From Nom_ProrrateoEsquema "
        sSqlEsq = sSqlEsq & " Where Id_Empresa = @Empresa And Clave = @Clave And Estatus = 'VIGENTE' "
        Dim cmmEsq As New SqlCommand(sSqlEsq, Glb_cnnServer)
        cmmEsq.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        cmmEsq.Parameters.AddWithValue("@Clave", Trim(Clave))
        Dim rsEsq As SqlDataReader = cmmEsq.ExecuteReader()
        LblEsqNombre.Text = Clave
        ' No VIGENTE header means the key has not been published yet, as happens for a scheme just
        ' created in CmdNuevoEsquema_Click.
        If rsEsq.HasRows Then
            rsEsq.Read()
            Dim sFuente As String = Trim("" & rsEsq("Fuente"))
            Dim sMetodo As String = DescribeFuente(sFuente)
            ' The start date is written as day, month name and year, followed by the sentence that
            ' describes how the figures were obtained.
            LblEsqMeta.Text = "Version " & rsEsq("Version") & ", vigente desde el " & Format(rsEsq("VigenteDesde"), "d 'de' MMMM 'de' yyyy") & ". " & sMetodo
        Else
            LblEsqMeta.Text = "Esquema nuevo, todavia sin publicar."
        End If
        rsEsq.Close()

        ' The grid is painted while still flagged as loading. The flag is cleared before
        ' RecalculaBalanza, which would otherwise exit without updating the balance.
        PintaDetalle()
        bCargando = False
        RecalculaBalanza()
        Exit Sub

Err_CargaDetalleEsquema:
        ' The flag is cleared on failure too, so later edits still recalculate the balance.
        bCargando = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al leer el reparto")
    End Sub

    ''' <summary>
    ''' Comparison ignores case and spaces. Any other stored value, including MANUAL as sent by
    ''' CmdPublicar_Click, is described as entered by hand.
    ''' </summary>
    Private Function DescribeFuente(ByVal sFuente As String) As String
        Select Case UCase(Trim(sFuente))
            Case "LITROS" : Return "Se calculo con los litros vendidos."
            Case "VENTAS" : Return "Se calculo con las ventas."
            Case Else : Return "Se capturo a mano."
        End Select
    End Function

    Private Sub PintaDetalle()
        ' The caller's flag is saved and restored instead of cleared, so calling this from inside
        ' CargaDetalleEsquema doesn't end that load early. Rows added here can't trigger the
        ' balance mid-paint.
        Dim bAntes As Boolean = bCargando
        bCargando = True
        GridDetEsq.Rows.Clear()
        iSucursalesEnCero = 0

        For Each fila As DataRow In dtSucursales.Rows
            Dim dPct As Decimal = CDec(fila("Porcentaje"))
            ' Zero and negative branches are always counted but skipped from the grid unless
            ' ChkMostrarCeros is checked. Their values stay in dtSucursales either way.
            If dPct <= 0 Then
                iSucursalesEnCero = iSucursalesEnCero + 1
                If Not ChkMostrarCeros.Checked Then Continue For
            End If
            ' Peso stays empty because the bar is painted. Ejemplo is the share of $100,000, which
            ' is percentage × 1000; for example, 12.5 gives $12,500.00. Referencia shows "-" when
            ' there is no positive reference value.
            Dim i As Integer = GridDetEsq.Rows.Add( _
                Trim("" & fila("id_sucursal")), _
                Format(dPct, "0.0000"), _
                "", _
                FormatCurrency(dPct * 1000, 2), _
                If(CDec(fila("ValorReferencia")) > 0, FormatNumber(fila("ValorReferencia"), 0), "-"))
            ' Zero branches are drawn in muted colors so that, when shown, they read as
            ' unassigned.
            If dPct <= 0 Then
                GridDetEsq.Rows(i).Cells("Sucursal").Style.ForeColor = TintaSuave
                GridDetEsq.Rows(i).Cells("Ejemplo").Style.ForeColor = Color.FromArgb(180, 190, 200)
            End If
        Next

        ' The checkbox is disabled when no branch is at zero, since there would be nothing to
        ' reveal.
        ChkMostrarCeros.Text = If(iSucursalesEnCero = 0, "Todas las sucursales tienen porcentaje", "Mostrar las " & CStr(iSucursalesEnCero) & " sucursales sin porcentaje")
        ChkMostrarCeros.Enabled = iSucursalesEnCero > 0

        bCargando = bAntes
    End Sub

    'Antes de mostrar u ocultar las sucursales en cero hay que
    'volcar la edicion al DataTable, si no la captura se pierde
    Private Sub ChkMostrarCeros_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkMostrarCeros.CheckedChanged
        If dtSucursales Is Nothing Then Exit Sub
        GuardaEdicionEnMemoria()
        PintaDetalle()
        ' The balance is recomputed after repainting because the flush above may have changed
        ' dtSucursales.
        RecalculaBalanza()
    End Sub

    Private Sub GuardaEdicionEnMemoria()
        ' Copies each grid row's percentage into the dtSucursales row with the same trimmed branch
        ' id. Text that doesn't parse is stored as 0. Branches hidden for being zero are not in
        ' the grid and keep their table value.
        If dtSucursales Is Nothing Then Exit Sub
        For Each f As DataGridViewRow In GridDetEsq.Rows
            If f.IsNewRow Then Continue For
            Dim sSuc As String = Trim("" & f.Cells("Sucursal").Value)
            Dim dPct As Decimal = 0
            Decimal.TryParse("" & f.Cells("Porcentaje").Value, dPct)
            For Each fila As DataRow In dtSucursales.Rows
                ' Branch ids are unique in the table, so the first match is the only one and the
                ' search stops there.
                If Trim("" & fila("id_sucursal")) = sSuc Then fila("Porcentaje") = dPct : Exit For
            Next
        Next
    End Sub

    Private Sub GridDetEsq_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridDetEsq.CellEndEdit
        If GridDetEsq.Columns(e.ColumnIndex).Name <> "Porcentaje" Then Exit Sub
        Dim dPct As Decimal = 0
        ' Examples: "-5" becomes 0.0000, "abc" becomes 0.0000, "250" becomes 100.0000, and "12.5"
        ' becomes 12.5000 with $12,500.00 in Ejemplo.
        If Not Decimal.TryParse("" & GridDetEsq.Rows(e.RowIndex).Cells("Porcentaje").Value, dPct) Then dPct = 0
        If dPct < 0 Then dPct = 0
        If dPct > 100 Then dPct = 100
        GridDetEsq.Rows(e.RowIndex).Cells("Porcentaje").Value = Format(dPct, "0.0000")
        GridDetEsq.Rows(e.RowIndex).Cells("Ejemplo").Value = FormatCurrency(dPct * 1000, 2)
        ' The edit must reach the DataTable before RecalculaBalanza, because the balance is summed
        ' from the table, not the grid.
        GuardaEdicionEnMemoria()
        RecalculaBalanza()
        ' Repaints every bar, since a changed value may be the new maximum that scales all the
        ' others.
        GridDetEsq.Invalidate()
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Balanza: el esquema siempre tiene que sumar 100. Se calcula
    ' sumando de a diezmilésimas para que no salgan errores raros
    ' de decimales
    '/////////////////////////////////////////////////////////////////
    Private Sub RecalculaBalanza()
        ' Nothing to weigh before a scheme has been loaded, or while a load is still filling the
        ' table.
        If bCargando OrElse dtSucursales Is Nothing Then Exit Sub

        Dim lDiezmilesimas As Long = 0
        For Each fila As DataRow In dtSucursales.Rows
            ' Each percentage is rounded to four decimals and added as a whole number. For
            ' example, 33.3333 + 33.3333 + 33.3334 becomes 333333 + 333333 + 333334 = 1,000,000,
            ' which is exactly 100.
            lDiezmilesimas = lDiezmilesimas + CLng(Math.Round(CDec(fila("Porcentaje")) * 10000, 0))
        Next
        Dim dSuma As Decimal = CDec(lDiezmilesimas) / 10000
        Dim bSuma100 As Boolean = (lDiezmilesimas = 1000000)
        ' The reason must have at least 10 characters after trimming. The automatic texts set by
        ' the proposal and by a new scheme meet this.
        Dim bTieneMotivo As Boolean = Len(Trim(TxtMotivo.Text)) >= 10

        LblBalanza.Text = Format(dSuma, "0.0000")

        If bSuma100 Then
            LblBalanza.ForeColor = Cuadra
            PanelPublicar.BackColor = Color.FromArgb(240, 247, 243)
            If bTieneMotivo Then
                LblBalanzaNota.Text = "El reparto suma 100. Se puede publicar."
            Else
                LblBalanzaNota.Text = "El reparto suma 100. Falta escribir por que cambia."
            End If
        Else
            LblBalanza.ForeColor = NoCuadra
            PanelPublicar.BackColor = Color.FromArgb(250, 243, 241)
            ' Example: a sum of 99.5 shows "Faltan 0.5000", and 100.25 shows "Sobran 0.2500".
            If lDiezmilesimas < 1000000 Then
                LblBalanzaNota.Text = "Faltan " & Format(100 - dSuma, "0.0000") & " para llegar a 100."
            Else
                LblBalanzaNota.Text = "Sobran " & Format(dSuma - 100, "0.0000") & " sobre 100."
            End If
        End If

        ' Publishing needs both the exact sum and the reason. The button's color follows its
        ' enabled state.
        CmdPublicar.Enabled = (bSuma100 And bTieneMotivo)
        CmdPublicar.BackColor = If(CmdPublicar.Enabled, Cuadra, Apagado)
        CmdPublicar.Text = If(bEsquemaNuevo, "Publicar el esquema", "Publicar el reparto")
    End Sub

    ''' <summary>
    ''' Typing the reason can be what enables publishing, so the balance is re-evaluated on every
    ''' keystroke.
    ''' </summary>
    Private Sub TxtMotivo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtMotivo.TextChanged
        RecalculaBalanza()
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Propuesta: llena la tabla de trabajo con el reparto calculado
    ' con los litros o las ventas del mes de referencia. Solo deja
    ' las cifras en la pantalla, el usuario las revisa y las publica.
    '/////////////////////////////////////////////////////////////////
    Private Sub CmdProponer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdProponer.Click
        ' A proposal fills the working table of the selected scheme, so one must be loaded first.
        If Len(Trim(sClaveActual)) <= 0 Then
            MsgBox("Selecciona primero un esquema de la lista", MsgBoxStyle.Exclamation, "Calcular propuesta")
            Exit Sub
        End If
        If Not IsNumeric(TxtEjercicioProp.Text) Or Len(Trim(CboMesProp.Text)) <= 0 Then
            MsgBox("Indica el mes y el ano de referencia", MsgBoxStyle.Exclamation, "Calcular propuesta")
            Exit Sub
        End If

        ' The reference is the first day of the chosen month; the month text is turned into its
        ' number by NumeroMes.
        Dim dFechaRef As Date = DateSerial(CInt(TxtEjercicioProp.Text), NumeroMes(Trim(CboMesProp.Text)), 1)
        Dim sFuente As String = If(CboFuente.SelectedIndex = 0, "LITROS", "VENTAS")

        Dim sError As String = ""
        Me.Cursor = Cursors.WaitCursor
        Dim dtPropuesta As DataTable = Erp_Prorrateo.NOM_SP_ProrrateoProponerEsquema(dFechaRef, sFuente, True, sError)
        Me.Cursor = Cursors.Default

        If Not dtPropuesta Is Nothing AndAlso dtPropuesta.Rows.Count > 0 Then
            ' The working table drives the merge. Branches absent from the proposal are set to 0,
            ' and proposal rows for branches not in dtSucursales are ignored.
            For Each fila As DataRow In dtSucursales.Rows
                Dim sSuc As String = Trim("" & fila("id_sucursal"))
                ' Single quotes in the id are doubled so the DataTable filter expression stays
                ' well-formed.
                Dim rs() As DataRow = dtPropuesta.Select("Id_Sucursal = '" & sSuc.Replace("'", "''") & "'")
                If rs.Length > 0 Then
                    fila("Porcentaje") = CDec(rs(0)("Porcentaje"))
                    fila("ValorReferencia") = CDec(rs(0)("ValorReferencia"))
                Else
                    fila("Porcentaje") = 0
                    fila("ValorReferencia") = 0
                End If
            Next
            ' The flag is set before repainting so the new bars come out gold.
            bHayPropuesta = True
            PintaDetalle()
            RecalculaBalanza()
            ' An existing reason is kept. Setting the text fires TxtMotivo_TextChanged, which
            ' recomputes the balance again with a reason long enough to publish.
            If Len(Trim(TxtMotivo.Text)) <= 0 Then
                TxtMotivo.Text = "Reparto segun " & CboFuente.Text & " de " & Trim(CboMesProp.Text) & " " & Trim(TxtEjercicioProp.Text)
            End If
            ' sError is shown as the message's first part, followed by the reminder that nothing
            ' is stored until published.
            MsgBox(sError & vbCr & vbCr & "Los porcentajes solo se llenaron en la pantalla. Revisalos y publica el reparto para que apliquen.", MsgBoxStyle.Information, "Propuesta calculada")
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Nuevo esquema: se le pide la clave y se trabaja en memoria.
    ' Las sucursales quedan todas en cero y se reparte el 100.
    '/////////////////////////////////////////////////////////////////
    Private Sub CmdNuevoEsquema_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdNuevoEsquema.Click
        ' The key is trimmed and uppercased, so "zona_norte " becomes ZONA_NORTE.
        Dim sClave As String = UCase(Trim(InputBox("Como se va a llamar el esquema? Sin espacios, por ejemplo ZONA_NORTE", "Crear un esquema")))
        If Len(sClave) <= 0 Then Exit Sub
        If sClave.Contains(" ") Then
            MsgBox("La clave no debe llevar espacios", MsgBoxStyle.Exclamation, "Clave no valida")
            Exit Sub
        End If
        ' Duplicates are checked against the listed VIGENTE schemes only, without regard to case.
        For Each f As DataGridViewRow In GridEsquemas.Rows
            If UCase(Trim("" & f.Cells("Clave").Value)) = sClave Then
                MsgBox("Ya existe un esquema con esa clave", MsgBoxStyle.Exclamation, "Clave repetida")
                Exit Sub
            End If
        Next

        MuestraVacio(False, "")
        CargaDetalleEsquema(sClave)

        'CargaDetalleEsquema lo dejo como uno existente: las
        'sucursales se ponen en cero y se reparte todo el 100
        For Each fila As DataRow In dtSucursales.Rows
            fila("Porcentaje") = 0
            fila("ValorReferencia") = 0
        Next
        ' Set after the load because CargaDetalleEsquema resets bEsquemaNuevo to False and its
        ' header text to the unpublished message.
        sClaveActual = sClave
        bEsquemaNuevo = True
        LblEsqNombre.Text = sClave
        LblEsqMeta.Text = "Esquema nuevo. Reparte los 100 puntos y publicalo para poder asignarle empleados."
        TxtMotivo.Text = "Alta del esquema " & sClave
        ' All branches are at zero, so they must be visible to be filled in. If this changes the
        ' checkbox, its handler repaints; the explicit repaint covers the case where it was
        ' already checked.
        ChkMostrarCeros.Checked = True
        PintaDetalle()
        RecalculaBalanza()
    End Sub

    Private Sub CmdPublicar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPublicar.Click
        If Len(Trim(sClaveActual)) <= 0 Then Exit Sub

        ' Flushes the grid into dtSucursales so the published detail matches what is on screen.
        GuardaEdicionEnMemoria()

        Dim dtDet As DataTable = Erp_Prorrateo.NuevaTablaEsquemaDet()
        ' Only branches with a positive share go into the detail; each keeps its reference value.
        For Each fila As DataRow In dtSucursales.Rows
            Dim dPct As Decimal = CDec(fila("Porcentaje"))
            If dPct > 0 Then
                dtDet.Rows.Add(Trim("" & fila("id_sucursal")), dPct, CDec(fila("ValorReferencia")))
            End If
        Next
        ' A split where every branch is at zero cannot be published. With the 100 check this is
        ' reached only through edits made after the button was enabled.
        If dtDet.Rows.Count <= 0 Then
            MsgBox("Ninguna sucursal tiene porcentaje", MsgBoxStyle.Exclamation, "Publicar el reparto")
            Exit Sub
        End If

        ' The display name comes from the key, for example ZONA_NORTE becomes "ZONA NORTE".
        Dim sNombre As String = sClaveActual.Replace("_", " ")
        Dim sFuente As String = If(bHayPropuesta, If(CboFuente.SelectedIndex = 0, "LITROS", "VENTAS"), "MANUAL")
        ' Stays Nothing unless a proposal is on screen and the year box holds a number.
        Dim dMesRef As Object = Nothing
        If bHayPropuesta AndAlso IsNumeric(TxtEjercicioProp.Text) Then
            dMesRef = DateSerial(CInt(TxtEjercicioProp.Text), NumeroMes(Trim(CboMesProp.Text)), 1)
        End If

        Dim iVersion As Integer = 0
        ' On success the reason is cleared, which through TextChanged disables the button. Schemes
        ' are reloaded before employees so the combo picks up the new or changed scheme.
        If Erp_Prorrateo.NOM_SP_ProrrateoPublicarEsquema(sClaveActual, sNombre, sFuente, dMesRef, Trim(TxtMotivo.Text), dtDet, iVersion) Then
            TxtMotivo.Text = ""
            bHayPropuesta = False
            CargaEsquemas()
            CargaEmpleados()
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Empleados prorrateados: el grid muestra la constante de cada
    ' empleado y un combo con el esquema. Las filas editadas se
    ' marcan como sucias para guardarlas todas juntas
    '/////////////////////////////////////////////////////////////////
    Private Sub ArmaGridEmpleados()
        ' Rows are added positionally in CargaEmpleados as id, name, base branch, scheme, base
        ' percentage, active. The scheme combo's items are filled there too.
        EstiloGrid(GridEmpleados)
        GridEmpleados.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        GridEmpleados.Columns.Clear()

        GridEmpleados.Columns.Add(ColTexto("ColEmpId", "Numero", 80))
        GridEmpleados.Columns("ColEmpId").FillWeight = 50
        GridEmpleados.Columns("ColEmpId").DefaultCellStyle.Font = New Font("Consolas", 9.75!)

        GridEmpleados.Columns.Add(ColTexto("ColEmpNombre", "Empleado", 300))
        GridEmpleados.Columns("ColEmpNombre").FillWeight = 190

        GridEmpleados.Columns.Add(ColTexto("ColEmpSucBase", "Su sucursal", 150))
        GridEmpleados.Columns("ColEmpSucBase").FillWeight = 105

        Dim cEsq As New DataGridViewComboBoxColumn
        cEsq.Name = "ColEmpEsquema"
        cEsq.HeaderText = "Reparte el resto con"
        cEsq.FillWeight = 130
        cEsq.FlatStyle = FlatStyle.Flat
        cEsq.SortMode = DataGridViewColumnSortMode.NotSortable
        GridEmpleados.Columns.Add(cEsq)

        Dim cPct As New DataGridViewTextBoxColumn
        cPct.Name = "ColEmpPctBase"
        cPct.HeaderText = "% que se queda en su sucursal"
        cPct.FillWeight = 105
        cPct.DefaultCellStyle.Font = New Font("Consolas", 9.75!)
        cPct.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        cPct.SortMode = DataGridViewColumnSortMode.NotSortable
        GridEmpleados.Columns.Add(cPct)

        Dim cAct As New DataGridViewCheckBoxColumn
        cAct.Name = "ColEmpActivo"
        cAct.HeaderText = "Se prorratea"
        cAct.FillWeight = 60
        cAct.SortMode = DataGridViewColumnSortMode.NotSortable
        GridEmpleados.Columns.Add(cAct)
    End Sub

    Private Sub CargaEmpleados()
        On Error GoTo Err_CargaEmpleados

        ' Clearing EmpleadosSucios is required because the indexes it holds refer to rows about to
        ' be replaced. bCargando keeps the row additions from marking rows dirty.
        bCargando = True
        EmpleadosSucios.Clear()
        CmdGuardarEmpleados.Enabled = False
        CmdGuardarEmpleados.BackColor = Apagado

        'Los esquemas disponibles, en el combo del grid y en el
        'filtro
        Dim cbo As DataGridViewComboBoxColumn = GridEmpleados.Columns("ColEmpEsquema")
        ' Combo items and filter entries come from GridEsquemas, so they list only VIGENTE
        ' schemes. Filter entry 0 means no scheme filter.
        cbo.Items.Clear()
        CboFiltroEsquema.Items.Clear()
        CboFiltroEsquema.Items.Add("Todos los esquemas")
        For Each f As DataGridViewRow In GridEsquemas.Rows
            Dim sClaveEsq As String = Trim("" & f.Cells("Clave").Value)
            cbo.Items.Add(sClaveEsq)
            CboFiltroEsquema.Items.Add(sClaveEsq)
        Next
        CboFiltroEsquema.SelectedIndex = 0

        Dim sSql As String
        sSql = ""
        ' All of the company's employee rows are read, active or not. The LEFT JOIN keeps
        ' employees missing from Nom_Empleados, with an empty name.
        sSql = sSql & " Select pe.Id_Empleado, Coalesce(ne.Nombre,'') as Nombre, "
        sSql = sSql & " pe.Id_SucursalBase, pe.Clave, pe.PctBase, pe.Activo "
        sSql = sSql & " From Nom_ProrrateoEmpleado pe "
        sSql = sSql & " Left Join Nom_Empleados ne On ne.Id_Empleado = pe.Id_Empleado "
        sSql = sSql & " Where pe.Id_Empresa = @Empresa "
        sSql = sSql & " Order By ne.Nombre "
        Dim cmm As New SqlCommand(sSql, Glb_cnnServer)
        cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        Dim rs As SqlDataReader = cmm.ExecuteReader()

        GridEmpleados.Rows.Clear()
        Dim iSinVigente As Integer = 0
        Do While rs.Read
            Dim sEsq As String = Trim("" & rs("Clave"))
            ' The scheme cell is added empty and set only when its key is among the combo items. A
            ' combo column does not accept a value missing from its Items.
            Dim i As Integer = GridEmpleados.Rows.Add( _
                rs("Id_Empleado"), _
                Trim("" & rs("Nombre")), _
                Trim("" & rs("Id_SucursalBase")), _
                Nothing, _
                Format(CDec(rs("PctBase")), "0.0000"), _
                CBool(rs("Activo")))
            If cbo.Items.Contains(sEsq) Then
                GridEmpleados.Rows(i).Cells("ColEmpEsquema").Value = sEsq
            Else
                'El esquema no tiene version vigente: se deja visible
                'para que se note y se reparta con uno que si tenga
                GridEmpleados.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(253, 240, 237)
                GridEmpleados.Rows(i).Cells("ColEmpEsquema").ToolTipText = "El esquema " & sEsq & " no tiene version vigente"
                iSinVigente = iSinVigente + 1
            End If
        Loop
        rs.Close()

        LblAyudaEmp.Text = GridEmpleados.Rows.Count & " empleados configurados. El porcentaje que no se queda en su sucursal se reparte con el esquema." & _
            If(iSinVigente > 0, "  " & CStr(iSinVigente) & " apuntan a un esquema sin version vigente.", "")

        ' The flag is cleared before drawing the card for the current row.
        bCargando = False
        If GridEmpleados.Rows.Count > 0 Then MuestraFicha()
        Exit Sub

Err_CargaEmpleados:
        bCargando = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al leer los empleados")
    End Sub

    'Los filtros se hacen apagando filas, no creando reglas del grid
    Private Sub FiltraEmpleados()
        ' A row stays visible when its id, name and branch, joined and uppercased, contain the
        ' search text, and its scheme equals the filter. Empty search or filter index 0 lets every
        ' row through that condition.
        Dim sBusca As String = UCase(Trim(TxtBuscarEmp.Text))
        Dim sEsq As String = If(CboFiltroEsquema.SelectedIndex <= 0, "", Trim(CboFiltroEsquema.Text))
        Dim iVis As Integer = 0
        For Each f As DataGridViewRow In GridEmpleados.Rows
            If f.IsNewRow Then Continue For
            Dim sFila As String = UCase("" & f.Cells("ColEmpId").Value & " " & f.Cells("ColEmpNombre").Value & " " & f.Cells("ColEmpSucBase").Value)
            Dim bTexto As Boolean = Len(sBusca) = 0 OrElse sFila.Contains(sBusca)
            Dim bEsq As Boolean = Len(sEsq) = 0 OrElse Trim("" & f.Cells("ColEmpEsquema").Value) = sEsq
            f.Visible = (bTexto And bEsq)
            If f.Visible Then iVis = iVis + 1
        Next
    End Sub

    Private Sub TxtBuscarEmp_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtBuscarEmp.TextChanged
        FiltraEmpleados()
    End Sub

    Private Sub CboFiltroEsquema_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CboFiltroEsquema.SelectedIndexChanged
        FiltraEmpleados()
    End Sub

    Private Sub GridEmpleados_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridEmpleados.CellValueChanged
        ' Each edited row is recorded once by index and tinted yellow. Saving then becomes
        ' possible, and the card is redrawn because the scheme or percentage may have changed.
        If bCargando OrElse e.RowIndex < 0 Then Exit Sub
        If Not EmpleadosSucios.Contains(e.RowIndex) Then EmpleadosSucios.Add(e.RowIndex)
        GridEmpleados.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(253, 249, 231)
        CmdGuardarEmpleados.Enabled = True
        CmdGuardarEmpleados.BackColor = Cuadra
        MuestraFicha()
    End Sub

    Private Sub GridEmpleados_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridEmpleados.CurrentCellDirtyStateChanged
        ' Committing at once makes checkbox and combo changes raise CellValueChanged on the click,
        ' not only when the user leaves the cell.
        If GridEmpleados.IsCurrentCellDirty Then
            GridEmpleados.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Function OtrasEmpresasConEsquemas() As String
        ' Returns the other companies' ids joined with " y ", for example "A y B". Any error
        ' returns an empty string, and the caller then shows the generic message.
        Dim sRet As String = ""
        Try
            Dim cmm As New SqlCommand("Select Distinct Id_Empresa From Nom_ProrrateoEsquema " & _
                " Where Estatus = 'VIGENTE' And Id_Empresa <> @Empresa Order By Id_Empresa", Glb_cnnServer)
            cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            Dim rs As SqlDataReader = cmm.ExecuteReader()
            Do While rs.Read
                If Len(sRet) > 0 Then sRet = sRet & " y "
                sRet = sRet & Trim("" & rs(0))
            Loop
            rs.Close()
        Catch ex As Exception
            sRet = ""
        End Try
        Return sRet
    End Function

    Private Sub MuestraVacio(ByVal bVacio As Boolean, ByVal sTexto As String)
        ' The empty-state label and the detail panels are mutually exclusive: showing one hides
        ' the others.
        LblVacio.Text = sTexto
        LblVacio.Visible = bVacio
        If bVacio Then LblVacio.BringToFront()

        GridDetEsq.Visible = Not bVacio
        PanelPropuesta.Visible = Not bVacio
        PanelTituloEsq.Visible = Not bVacio
        ChkMostrarCeros.Visible = Not bVacio
        PanelPublicar.Visible = Not bVacio
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Tabla completa de los esquemas vigentes: sirve para pintar la
    ' ficha del empleado. Una sola consulta para toda la pantalla.
    '/////////////////////////////////////////////////////////////////
    Private Sub CargaCacheEsquemas()
        ' The inner join keeps only schemes that have detail rows. On error the cache is set to
        ' Nothing, which makes PctDelEsquema return -1 and leaves the card's split empty.
        Try
            Dim cmm As New SqlCommand(" Select q.Clave, d.Id_Sucursal, d.Porcentaje " & _
                " From Nom_ProrrateoEsquema q " & _
                " Inner Join Nom_ProrrateoEsquemaDet d On d.Id_Esquema = q.Id_Esquema " & _
                " Where q.Id_Empresa = @Empresa And q.Estatus = 'VIGENTE' ", Glb_cnnServer)
            cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            dtEsquemasDet = New DataTable
            Dim adp As New SqlDataAdapter(cmm)
            adp.Fill(dtEsquemasDet)
        Catch ex As Exception
            dtEsquemasDet = Nothing
        End Try
    End Sub

    'Devuelve el porcentaje que le toca a la sucursal en el
    'esquema vigente, o -1 si ese esquema no la cubre
    Private Function PctDelEsquema(ByVal sClave As String, ByVal sSucursal As String) As Decimal
        ' -1 is used for "not covered" because 0 is itself a valid stored percentage. Both key and
        ' branch are compared trimmed.
        If dtEsquemasDet Is Nothing Then Return -1
        For Each fila As DataRow In dtEsquemasDet.Rows
            If Trim("" & fila("Clave")) = sClave AndAlso Trim("" & fila("Id_Sucursal")) = sSucursal Then
                Return CDec(fila("Porcentaje"))
            End If
        Next
        Return -1
    End Function

    '/////////////////////////////////////////////////////////////////
    ' Ficha del empleado seleccionado: de cada $100 que gasta cuanto
    ' se queda en su sucursal y como se reparte el resto
    '/////////////////////////////////////////////////////////////////
    Private Sub MuestraFicha()
        ' The card follows the current row; the grid's new-row placeholder has no data to show.
        If GridEmpleados.CurrentRow Is Nothing OrElse GridEmpleados.CurrentRow.IsNewRow Then Exit Sub
        Dim f As DataGridViewRow = GridEmpleados.CurrentRow
        Dim sNombre As String = "" & f.Cells("ColEmpNombre").Value
        Dim sSuc As String = Trim("" & f.Cells("ColEmpSucBase").Value)
        Dim sEsq As String = Trim("" & f.Cells("ColEmpEsquema").Value)
        Dim dPctBase As Decimal = 0
        Decimal.TryParse("" & f.Cells("ColEmpPctBase").Value, dPctBase)

        LblFichaNombre.Text = sNombre
        ' "0.##" drops trailing zeros: a base of 40 reads "40 se quedan" and "60 se reparten".
        LblFichaBase.Text = "De cada $100 de su gasto, " & Format(dPctBase, "0.##") & _
            " se quedan en " & sSuc & " y " & Format(100 - dPctBase, "0.##") & " se reparten con " & sEsq & "."

        ' The button copies the scheme's own share for the base branch. It is disabled when the
        ' scheme doesn't list that branch.
        Dim dPctSuc As Decimal = PctDelEsquema(sEsq, sSuc)
        If dPctSuc >= 0 Then
            CmdTomarDelEsquema.Enabled = True
            CmdTomarDelEsquema.Text = "Usar el " & Format(dPctSuc, "0.####") & "% que " & sEsq & " le da a " & sSuc
        Else
            CmdTomarDelEsquema.Enabled = False
            CmdTomarDelEsquema.Text = sEsq & " no incluye a " & sSuc
        End If

        ' GridFicha's columns are built the first time a card is shown and reused afterwards.
        If GridFicha.Columns.Count = 0 Then
            GridFicha.Columns.Add(ColTexto("FichaSuc", "", 170))
            Dim cPct As New DataGridViewTextBoxColumn
            cPct.Name = "FichaPct"
            cPct.Width = 110
            cPct.ReadOnly = True
            cPct.SortMode = DataGridViewColumnSortMode.NotSortable
            cPct.DefaultCellStyle.Font = New Font("Consolas", 9.75!)
            cPct.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            GridFicha.Columns.Add(cPct)
            GridFicha.Columns("FichaSuc").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            GridFicha.DefaultCellStyle.Font = New Font("Segoe UI", 9.0!)
            GridFicha.DefaultCellStyle.ForeColor = Tinta
            GridFicha.DefaultCellStyle.BackColor = Color.FromArgb(248, 250, 251)
            GridFicha.DefaultCellStyle.SelectionBackColor = Color.FromArgb(248, 250, 251)
            GridFicha.DefaultCellStyle.SelectionForeColor = Tinta
        End If

        GridFicha.Rows.Clear()
        ' Without the cache only the text lines are updated and the split table stays empty.
        If dtEsquemasDet Is Nothing Then Exit Sub

        '1) lo que se queda en su sucursal
        '2) el resto se reparte con el esquema, en proporcion y sin
        '   contar su sucursal, asi queda un solo renglon por sucursal
        Dim dResto As Decimal = 0
        For Each fila As DataRow In dtEsquemasDet.Rows
            If Trim("" & fila("Clave")) = sEsq AndAlso Trim("" & fila("Id_Sucursal")) <> sSuc Then
                dResto = dResto + CDec(fila("Porcentaje"))
            End If
        Next

        LblFichaResto.Text = "Asi queda repartido su gasto"
        If dPctBase > 0 Then
            Dim i0 As Integer = GridFicha.Rows.Add(sSuc & "  (su sucursal)", Format(dPctBase, "0.00") & " %")
            GridFicha.Rows(i0).Cells("FichaSuc").Style.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
            GridFicha.Rows(i0).Cells("FichaPct").Style.Font = New Font("Consolas", 9.75!, FontStyle.Bold)
        End If

        ' The split is skipped when the scheme gives nothing outside the base branch, or when the
        ' employee keeps all 100 at home.
        If dResto > 0 AndAlso dPctBase < 100 Then
            Dim vista As New DataView(dtEsquemasDet)
            ' Same row set as the dResto sum above, largest share first. Quotes are doubled to
            ' keep the filter expression valid.
            vista.RowFilter = "Clave = '" & sEsq.Replace("'", "''") & "' And Id_Sucursal <> '" & sSuc.Replace("'", "''") & "'"
            vista.Sort = "Porcentaje DESC"
            For Each rv As DataRowView In vista
                ' Worked example: base 40, and a scheme giving 10 to the base branch, 60 to B and
                ' 30 to C. dResto = 90, so B = 60 × 60 / 90 = 40 and C = 60 × 30 / 90 = 20. With
                ' the base row, 40 + 40 + 20 = 100 and the base branch appears only once.
                Dim dPctFinal As Decimal = ((100 - dPctBase) * CDec(rv("Porcentaje"))) / dResto
                ' Shares below 0.005 would print as 0.00 and are left out.
                If dPctFinal >= 0.005D Then
                    GridFicha.Rows.Add(Trim("" & rv("Id_Sucursal")), Format(dPctFinal, "0.00") & " %")
                End If
            Next
        End If
    End Sub

    Private Sub GridEmpleados_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridEmpleados.SelectionChanged
        ' Selection changes fired while rows are being refilled are ignored; the load draws the
        ' card itself at the end.
        If Not bCargando Then MuestraFicha()
    End Sub

    Private Sub CmdTomarDelEsquema_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdTomarDelEsquema.Click
        If GridEmpleados.CurrentRow Is Nothing Then Exit Sub
        Dim f As DataGridViewRow = GridEmpleados.CurrentRow
        Dim sSuc As String = Trim("" & f.Cells("ColEmpSucBase").Value)
        Dim sEsq As String = Trim("" & f.Cells("ColEmpEsquema").Value)
        Dim dPctSuc As Decimal = PctDelEsquema(sEsq, sSuc)
        ' Writing the cell raises CellValueChanged, which marks the row dirty and enables saving.
        ' Nothing happens when the scheme doesn't cover the branch.
        If dPctSuc >= 0 Then
            f.Cells("ColEmpPctBase").Value = Format(dPctSuc, "0.0000")
            MuestraFicha()
        End If
    End Sub

    Private Sub CmdGuardarEmpleados_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdGuardarEmpleados.Click
        If EmpleadosSucios.Count <= 0 Then Exit Sub

        ' Every dirty row is validated before anything is written, so one bad percentage or
        ' missing scheme stops the whole save with nothing changed.
        For Each iRow As Integer In EmpleadosSucios
            Dim dPct As Decimal = 0
            If Not Decimal.TryParse("" & GridEmpleados.Rows(iRow).Cells("ColEmpPctBase").Value, dPct) OrElse dPct < 0 OrElse dPct > 100 Then
                MsgBox("El porcentaje del empleado " & GridEmpleados.Rows(iRow).Cells("ColEmpId").Value & " tiene que estar entre 0 y 100", MsgBoxStyle.Exclamation, "Porcentaje no valido")
                Exit Sub
            End If
            If Len(Trim("" & GridEmpleados.Rows(iRow).Cells("ColEmpEsquema").Value)) <= 0 Then
                MsgBox("Falta elegir el esquema del empleado " & GridEmpleados.Rows(iRow).Cells("ColEmpId").Value, MsgBoxStyle.Exclamation, "Falta el esquema")
                Exit Sub
            End If
        Next

        ' BeginTransaction needs Glb_cnnServer to be open. Each command below is given trn so all
        ' updates and history rows commit or roll back together.
        Dim trn As SqlTransaction = Glb_cnnServer.BeginTransaction
        Try
            For Each iRow As Integer In EmpleadosSucios
                Dim sSql As String
                sSql = ""
                sSql = sSql & " Update Nom_ProrrateoEmpleado Set "
                sSql = sSql & " Clave = @Clave, PctBase = @Pct, Activo = @Activo, "
                sSql = sSql & " FUM = GetDate(), Id_Usuario = @Usuario "
                sSql = sSql & " Where Id_Empresa = @Empresa And Id_Empleado = @Empleado "
                Dim cmm As New SqlCommand(sSql, Glb_cnnServer, trn)
                cmm.Parameters.AddWithValue("@Clave", Trim("" & GridEmpleados.Rows(iRow).Cells("ColEmpEsquema").Value))
                ' CDec cannot fail here because the same text passed TryParse in the validation
                ' loop.
                cmm.Parameters.AddWithValue("@Pct", CDec(GridEmpleados.Rows(iRow).Cells("ColEmpPctBase").Value))
                cmm.Parameters.AddWithValue("@Activo", CBool(GridEmpleados.Rows(iRow).Cells("ColEmpActivo").Value))
                cmm.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
                cmm.Parameters.AddWithValue("@Empleado", CInt(GridEmpleados.Rows(iRow).Cells("ColEmpId").Value))
                cmm.ExecuteNonQuery()

                Dim sHist As String
                sHist = ""
                sHist = sHist & " Insert Into Nom_ProrrateoHistorial "
                sHist = sHist & " (Id_Empresa, Tipo, Referencia, ValorNuevo, Motivo, Id_Usuario) "
                sHist = sHist & " Values (@Empresa, 'EMPLEADO', @Referencia, @ValorNuevo, @Motivo, @Usuario) "
                Dim cHst As New SqlCommand(sHist, Glb_cnnServer, trn)
                cHst.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
                cHst.Parameters.AddWithValue("@Referencia", "" & GridEmpleados.Rows(iRow).Cells("ColEmpId").Value)
                ' The history value records scheme and percentage, for example "ZONA_NORTE /
                ' 12.5000%".
                cHst.Parameters.AddWithValue("@ValorNuevo", Trim("" & GridEmpleados.Rows(iRow).Cells("ColEmpEsquema").Value) & " / " & Format(CDec(GridEmpleados.Rows(iRow).Cells("ColEmpPctBase").Value), "0.0000") & "%")
                cHst.Parameters.AddWithValue("@Motivo", "Cambio desde la pantalla de configuracion")
                cHst.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                cHst.ExecuteNonQuery()
            Next
            trn.Commit()
            MsgBox(CStr(EmpleadosSucios.Count) & " empleado(s) actualizados", MsgBoxStyle.Information, "Cambios guardados")
            ' Reloading clears the dirty list, the yellow tint and the save button.
            CargaEmpleados()
        Catch ex As Exception
            ' Rolling back undoes every update and history row of this save, and the rows stay
            ' dirty for another attempt.
            trn.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "No se pudieron guardar los empleados")
        End Try
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Agregar un empleado con su numero: lo sacamos del catalogo y
    ' lo damos de alta con el esquema mas usado y 0% en su sucursal
    '/////////////////////////////////////////////////////////////////
    Private Sub CmdAgregarEmpleado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAgregarEmpleado.Click
        Dim sNumero As String = Trim(InputBox("Numero del empleado que se va a prorratear", "Agregar empleado"))
        If Len(sNumero) <= 0 Then Exit Sub
        If Not IsNumeric(sNumero) Then
            MsgBox("El numero de empleado tiene que ser numerico", MsgBoxStyle.Exclamation, "Dato no valido")
            Exit Sub
        End If
        ' A new employee needs a default scheme, so at least one must be listed.
        If GridEsquemas.Rows.Count <= 0 Then
            MsgBox("Primero publica al menos un esquema", MsgBoxStyle.Exclamation, "Sin esquemas")
            Exit Sub
        End If

        Try
            Dim cmm As New SqlCommand("Select Coalesce(Nombre,'') as Nombre, Coalesce(Id_Sucursal,'') as Id_Sucursal " & _
                " From Nom_Empleados Where Id_Empleado = @Empleado", Glb_cnnServer)
            cmm.Parameters.AddWithValue("@Empleado", CInt(sNumero))
            Dim rs As SqlDataReader = cmm.ExecuteReader()
            Dim sNombre As String = "" : Dim sSuc As String = ""
            If rs.HasRows Then
                rs.Read()
                sNombre = Trim("" & rs("Nombre"))
                sSuc = Trim("" & rs("Id_Sucursal"))
            End If
            rs.Close()

            ' An employee missing from the catalog and one with a null name both end up with an
            ' empty name and are rejected.
            If Len(sNombre) <= 0 Then
                MsgBox("El empleado " & sNumero & " no esta en el catalogo", MsgBoxStyle.Exclamation, "No se encontro")
                Exit Sub
            End If
            If Len(sSuc) <= 0 Then
                MsgBox("El empleado " & sNumero & " no tiene sucursal en el catalogo. Corrigelo antes de configurarlo.", MsgBoxStyle.Exclamation, "Sin sucursal")
                Exit Sub
            End If

            ' Row 0 is the scheme with the most active employees, because CargaEsquemas orders by
            ' Usos descending.
            Dim sEsq As String = Trim("" & GridEsquemas.Rows(0).Cells("Clave").Value)
            Dim sSql As String
            sSql = ""
            ' Inserts only when the employee has no row for this company, so an existing scheme
            ' and percentage are never overwritten here.
            sSql = sSql & " If Not Exists (Select 1 From Nom_ProrrateoEmpleado "
            sSql = sSql & "                Where Id_Empresa = @Empresa And Id_Empleado = @Empleado) "
            sSql = sSql & " Insert Into Nom_ProrrateoEmpleado "
            sSql = sSql & " (Id_Empresa, Id_Empleado, Clave, PctBase, Id_SucursalBase, Activo, Id_Usuario) "
            sSql = sSql & " Values (@Empresa, @Empleado, @Clave, 0, @Sucursal, 1, @Usuario) "
            Dim cIns As New SqlCommand(sSql, Glb_cnnServer)
            cIns.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            cIns.Parameters.AddWithValue("@Empleado", CInt(sNumero))
            cIns.Parameters.AddWithValue("@Clave", sEsq)
            cIns.Parameters.AddWithValue("@Sucursal", sSuc)
            cIns.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
            Dim iFilas As Integer = cIns.ExecuteNonQuery()

            ' ExecuteNonQuery reports the affected row count, which is positive only when the
            ' insert ran.
            If iFilas > 0 Then
                MsgBox(sNombre & " quedo con el esquema " & sEsq & " y 0% en su sucursal." & vbCr & _
                       "Ajustale el esquema y el porcentaje en la lista.", MsgBoxStyle.Information, "Empleado agregado")
            Else
                MsgBox(sNombre & " ya estaba configurado. Se conservan su esquema y su porcentaje.", MsgBoxStyle.Information, "Empleado ya configurado")
            End If
            CargaEmpleados()
            ' Setting the search text fires TxtBuscarEmp_TextChanged, which filters the list down
            ' to the added employee.
            TxtBuscarEmp.Text = sNumero
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "No se pudo agregar el empleado")
        End Try
    End Sub

    '/////////////////////////////////////////////////////////////////
    ' Cuentas de gasto a prorratear
    '/////////////////////////////////////////////////////////////////
    Private Sub ArmaGridCuentas()
        EstiloGrid(GridCuentas)
        GridCuentas.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' Rows are added positionally in CargaCuentas as account, description, active.
        GridCuentas.Columns.Clear()

        GridCuentas.Columns.Add(ColTexto("ColCtaCuenta", "Cuenta", 140))
        GridCuentas.Columns("ColCtaCuenta").FillWeight = 60
        GridCuentas.Columns("ColCtaCuenta").DefaultCellStyle.Font = New Font("Consolas", 9.75!)

        GridCuentas.Columns.Add(ColTexto("ColCtaDescripcion", "Concepto", 320))
        GridCuentas.Columns("ColCtaDescripcion").FillWeight = 200

        Dim cAct As New DataGridViewCheckBoxColumn
        cAct.Name = "ColCtaActivo"
        cAct.HeaderText = "Entra al prorrateo"
        cAct.FillWeight = 60
        cAct.SortMode = DataGridViewColumnSortMode.NotSortable
        GridCuentas.Columns.Add(cAct)
    End Sub

    Private Sub CargaCuentas()
        On Error GoTo Err_CargaCuentas

        ' bCargando keeps the row additions from marking accounts dirty, and the dirty indexes are
        ' cleared because the rows are rebuilt.
        bCargando = True
        CuentasSucias.Clear()
        CmdGuardarCuentas.Enabled = False
        CmdGuardarCuentas.BackColor = Apagado

        Dim cmm As New SqlCommand("Select CuentaBase, Coalesce(Descripcion,'') as Descripcion, Activo " & _
            " From Nom_ProrrateoCuenta Where Id_Empresa = @Empresa Order By CuentaBase", Glb_cnnServer)
        cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
        Dim rs As SqlDataReader = cmm.ExecuteReader()
        GridCuentas.Rows.Clear()
        Dim iAct As Integer = 0
        Do While rs.Read
            GridCuentas.Rows.Add(Trim("" & rs("CuentaBase")), Trim("" & rs("Descripcion")), CBool(rs("Activo")))
            If CBool(rs("Activo")) Then iAct = iAct + 1
        Loop
        rs.Close()

        LblAyudaCta.Text = iAct & " de " & GridCuentas.Rows.Count & " cuentas entran al prorrateo. Se captura la cuenta sin el numero del empleado, por ejemplo 6103.15"

        bCargando = False
        Exit Sub

Err_CargaCuentas:
        bCargando = False
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al leer las cuentas")
    End Sub

    Private Sub TxtBuscarCta_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtBuscarCta.TextChanged
        Dim sBusca As String = UCase(Trim(TxtBuscarCta.Text))
        For Each f As DataGridViewRow In GridCuentas.Rows
            If f.IsNewRow Then Continue For
            ' A row stays visible when its account and description, joined and uppercased, contain
            ' the search text; an empty search shows all rows.
            f.Visible = (Len(sBusca) = 0 OrElse UCase("" & f.Cells("ColCtaCuenta").Value & " " & f.Cells("ColCtaDescripcion").Value).Contains(sBusca))
        Next
    End Sub

    Private Sub GridCuentas_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles GridCuentas.CellValueChanged
        If bCargando OrElse e.RowIndex < 0 Then Exit Sub
        ' Each edited account row is recorded once by index, tinted yellow, and enables saving.
        If Not CuentasSucias.Contains(e.RowIndex) Then CuentasSucias.Add(e.RowIndex)
        GridCuentas.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(253, 249, 231)
        CmdGuardarCuentas.Enabled = True
        CmdGuardarCuentas.BackColor = Cuadra
    End Sub

    Private Sub GridCuentas_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles GridCuentas.CurrentCellDirtyStateChanged
        ' Commits the checkbox at once so CellValueChanged fires on the click.
        If GridCuentas.IsCurrentCellDirty Then
            GridCuentas.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub CmdGuardarCuentas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdGuardarCuentas.Click
        If CuentasSucias.Count <= 0 Then Exit Sub
        Try
            ' Updates run one by one without a transaction. If one fails, the loop stops there,
            ' rows already updated stay written, and the dirty list is kept because CargaCuentas
            ' runs only after all succeed.
            For Each iRow As Integer In CuentasSucias
                Dim cmm As New SqlCommand("Update Nom_ProrrateoCuenta Set Activo = @Activo, FUM = GetDate(), " & _
                    " Id_Usuario = @Usuario Where Id_Empresa = @Empresa And CuentaBase = @Cuenta", Glb_cnnServer)
                cmm.Parameters.AddWithValue("@Activo", CBool(GridCuentas.Rows(iRow).Cells("ColCtaActivo").Value))
                cmm.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
                cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
                cmm.Parameters.AddWithValue("@Cuenta", Trim("" & GridCuentas.Rows(iRow).Cells("ColCtaCuenta").Value))
                cmm.ExecuteNonQuery()
            Next
            MsgBox(CStr(CuentasSucias.Count) & " cuenta(s) actualizadas", MsgBoxStyle.Information, "Cambios guardados")
            CargaCuentas()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "No se pudieron guardar las cuentas")
        End Try
    End Sub

    'La cuenta se valida contra el catalogo de cuentas de la
    'empresa antes de darla de alta
    Private Sub CmdAltaCuenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAltaCuenta.Click
        Dim sCuenta As String = Trim(TxtCuentaNueva.Text)
        If Len(sCuenta) <= 0 Then
            MsgBox("Escribe la cuenta", MsgBoxStyle.Exclamation, "Agregar cuenta")
            Exit Sub
        End If

        Try
            ' RTrim on the catalog column lets a space-padded stored value match the trimmed
            ' input.
            Dim cmm As New SqlCommand("Select Coalesce(Nombre,'') as Nombre From cuentasctb " & _
                " Where id_empresa = @Empresa And RTrim(id_cuentactb) = @Cuenta", Glb_cnnServer)
            cmm.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            cmm.Parameters.AddWithValue("@Cuenta", sCuenta)
            Dim rs As SqlDataReader = cmm.ExecuteReader()
            Dim sDesc As String = ""
            If rs.HasRows Then
                rs.Read()
                sDesc = Trim("" & rs("Nombre"))
            End If
            rs.Close()

            ' An empty name, whether the account is missing or its name is null, is treated as not
            ' found.
            If Len(sDesc) <= 0 Then
                MsgBox("La cuenta " & sCuenta & " no existe en el plan contable de " & Trim(Glb_Id_Empresa), MsgBoxStyle.Exclamation, "No se encontro la cuenta")
                Exit Sub
            End If

            Dim sSql As String
            sSql = ""
            ' A new account is inserted active with the catalog name. An existing one is
            ' reactivated and keeps its stored description.
            sSql = sSql & " If Not Exists (Select 1 From Nom_ProrrateoCuenta "
            sSql = sSql & "                Where Id_Empresa = @Empresa And CuentaBase = @Cuenta) "
            sSql = sSql & " Insert Into Nom_ProrrateoCuenta (Id_Empresa, CuentaBase, Descripcion, Activo, Id_Usuario) "
            sSql = sSql & " Values (@Empresa, @Cuenta, @Descripcion, 1, @Usuario) "
            sSql = sSql & " Else Update Nom_ProrrateoCuenta Set Activo = 1, FUM = GetDate(), Id_Usuario = @Usuario "
            sSql = sSql & "      Where Id_Empresa = @Empresa And CuentaBase = @Cuenta "
            Dim cIns As New SqlCommand(sSql, Glb_cnnServer)
            cIns.Parameters.AddWithValue("@Empresa", Trim(Glb_Id_Empresa))
            cIns.Parameters.AddWithValue("@Cuenta", sCuenta)
            cIns.Parameters.AddWithValue("@Descripcion", sDesc)
            cIns.Parameters.AddWithValue("@Usuario", Trim(Glb_Usuario))
            cIns.ExecuteNonQuery()

            TxtCuentaNueva.Text = ""
            CargaCuentas()
            ' Setting the search text fires TxtBuscarCta_TextChanged, which narrows the list to
            ' the added account.
            TxtBuscarCta.Text = sCuenta
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "No se pudo agregar la cuenta")
        End Try
    End Sub

    Private Sub CmdSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdSalir.Click
        Me.Close()
    End Sub
End Class
