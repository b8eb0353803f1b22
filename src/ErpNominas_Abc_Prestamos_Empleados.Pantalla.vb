' Lists employee loan records in a grid, with setup on load, resizing, export and column-view
' options. On load, the four action buttons are evaluated against this form's name for one profile
' type, the grid columns are aligned and styled, both query combos are reset to their first entry
' and the progress bar is filled. Resizing keeps the tab and grid filling the form. Menu items
' call the export and column-view handlers, which are not wired to events themselves.
Partial Public Class ErpNominas_Abc_Prestamos_Empleados
    Inherits System.Windows.Forms.Form

    Public WithEvents CmbEstatusPrestamo As ComboBox
    Public WithEvents TxtDescuento As TextBox
    Private WithEvents CmdBuscaEmpleado As System.Windows.Forms.Button
    Public WithEvents txtId_Empresa As System.Windows.Forms.TextBox

#Region "Declaración de Funciones y Procedimientos Generales de Captura"

    ''' <summary>
    ''' Columns are looked up by name, so an error on any lookup jumps to Errores; the styles after
    ''' that point stay unapplied and a message is shown instead.
    ''' </summary>
    Private Sub FormateaGrid()
        On Error GoTo Errores
        'formateamos el contenido de las columnas
        With Grid
            .Columns("ColMovimiento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColFecha").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColClaveEmpleado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColDepartamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColPeriodos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("ColPeriodoNormal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColSueldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColPeriodoSolicitado").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColDescuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColImporte").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ColFum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' These defaults apply to every cell, while the per-column alignments above take
            ' precedence over them.
            .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular)
            .DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Khaki
            .DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        End With
        Exit Sub
Errores:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( FormateaGrid )")
    End Sub

#End Region

    Private Sub ErpNominas_Abc_Prestamos_Empleados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check runs only when the trimmed, upper-cased profile equals INCLUYENTE, and it runs
        ' before the error handler is set, so its errors do not reach Errores.
        If UCase(Trim(NetVariables.Glb_TipoPerfil)) = "INCLUYENTE" Then
            VOficina.EvaluarAcciones(Me.Name, CmdAgregar, CmdModificar, CmdConsultar, CmdEliminar)
        End If
        On Error GoTo Errores

        Me.DoubleBuffered = True

        FormateaGrid()


        ' Index 0 needs each combo to hold at least one item; otherwise the error goes to the
        ' handler.
        CboTipoConsulta.SelectedIndex = 0
        CboEstatusConsulta.SelectedIndex = 0


        ' Setting Value to Maximum shows the bar as complete once loading ends.
        Barra.Value = Barra.Maximum

        Exit Sub
Errores:

        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error al cargar valores iniciales")
    End Sub

    Private Sub ErpNominas_Abc_Prestamos_Empleados_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        'Aumentamos el valor de la tabcontrol según el cambio en la pantalla
        On Error Resume Next
        ' Example: with a form height of 600, FrameAcciones at 100 and FrameConsultas at 120,
        ' SSTab becomes 500 and Grid becomes 500 - 120 - 35 = 345; Resume Next means any error
        ' from these assignments is ignored.
        SSTab.Height = Me.Height - FrameAcciones.Height
        Grid.Height = SSTab.Height - FrameConsultas.Height - 35
    End Sub

    ''' <summary>
    ''' The Excel export runs only on a Yes answer, and the wait cursor stays until the export call
    ''' returns.
    ''' </summary>
    Private Sub BtnExportarAExcel_Click(sender As Object, e As EventArgs)

        If MsgBox("Deseas exportar la informacion mostrada en el grid a microsoft excel", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Exportar a Excel") = MsgBoxResult.Yes Then

            Me.Cursor = Cursors.WaitCursor
            Call Exporta_a_Excel(Grid)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub BtnChecarVistaColumnas_Click(sender As Object, e As EventArgs)
        On Error Resume Next

        ' The dialog is filled with the grid's column filter plus this form's and grid's names
        ' before it opens modally.
        Erp_Grid_Vistas.TxtFiltroColumnas.Text = CreaFiltroColumnas(Grid)
        Erp_Grid_Vistas.WindowState = FormWindowState.Normal
        Erp_Grid_Vistas.TxtFormularioConsulta.Text = Trim(Me.Name)
        Erp_Grid_Vistas.TxtGridConsulta.Text = Trim(Grid.Name)

        Erp_Grid_Vistas.ShowDialog()

        ' Columns are reapplied only when the global flag is True after the dialog closes.
        If glb_actualiza_vista_columnas_todos = True Then
            ChecaColumnas(Grid, Me.Name)
        End If
    End Sub

    Private Sub SubMenuPersonalizarVista_Click(sender As Object, e As EventArgs) Handles SubMenuPersonalizarVista.Click
        BtnChecarVistaColumnas_Click(sender, e)
    End Sub

    Private Sub SubMenuExportarTablaAMicrosoftExcel_Click(sender As Object, e As EventArgs) Handles SubMenuExportarTablaAMicrosoftExcel.Click
        BtnExportarAExcel_Click(sender, e)
    End Sub

    Private Sub SubMenuSeleccionPorCelda_Click(sender As Object, e As EventArgs) Handles SubMenuSeleccionPorCelda.Click
        Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' The two selection-mode menu items are kept mutually exclusive by checking one and
        ' clearing the other.
        SubMenuSeleccionarPorFilaCompleta.Checked = False
        SubMenuSeleccionPorCelda.Checked = True
    End Sub


End Class
