<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpLista_Nominas_Rayas_Detallados
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpLista_Nominas_Rayas_Detallados))
        Me.BtnReporteBancosDet = New System.Windows.Forms.Button()
        Me.BtnResumenNomina = New System.Windows.Forms.Button()
        Me.BtnRespaldar = New System.Windows.Forms.Button()
        Me.BtnReporteBancos = New System.Windows.Forms.Button()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CboPeriodoNominaConsulta = New System.Windows.Forms.ComboBox()
        Me.ChkMostrarActivosSinDiasT = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboTipoPago = New System.Windows.Forms.ComboBox()
        Me.LblListados = New System.Windows.Forms.Label()
        Me.lblActivos = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFiltroEmpleado = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.dpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.dpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColClave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre_Departamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSubDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasTrab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSalDia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSueldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuAuxiliarGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SubMenuPersonalizarVista = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuExportarTablaAMicrosoftExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionPorCelda = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubMenuSeleccionarPorFilaCompleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrameAcciones.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuAuxiliarGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnReporteBancosDet
        '
        Me.BtnReporteBancosDet.BackColor = System.Drawing.Color.White
        Me.BtnReporteBancosDet.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteBancosDet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteBancosDet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteBancosDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.BtnReporteBancosDet.Image = CType(resources.GetObject("BtnReporteBancosDet.Image"), System.Drawing.Image)
        Me.BtnReporteBancosDet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteBancosDet.Location = New System.Drawing.Point(912, 28)
        Me.BtnReporteBancosDet.Name = "BtnReporteBancosDet"
        Me.BtnReporteBancosDet.Size = New System.Drawing.Size(86, 50)
        Me.BtnReporteBancosDet.TabIndex = 20
        Me.BtnReporteBancosDet.Text = "Detalle bancos"
        Me.BtnReporteBancosDet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteBancosDet.UseVisualStyleBackColor = False
        '
        'BtnResumenNomina
        '
        Me.BtnResumenNomina.BackColor = System.Drawing.Color.White
        Me.BtnResumenNomina.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnResumenNomina.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnResumenNomina.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnResumenNomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnResumenNomina.Image = CType(resources.GetObject("BtnResumenNomina.Image"), System.Drawing.Image)
        Me.BtnResumenNomina.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnResumenNomina.Location = New System.Drawing.Point(1004, 28)
        Me.BtnResumenNomina.Name = "BtnResumenNomina"
        Me.BtnResumenNomina.Size = New System.Drawing.Size(90, 50)
        Me.BtnResumenNomina.TabIndex = 21
        Me.BtnResumenNomina.Text = "&Resumen"
        Me.BtnResumenNomina.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnResumenNomina.UseVisualStyleBackColor = False
        '
        'BtnRespaldar
        '
        Me.BtnRespaldar.BackColor = System.Drawing.Color.White
        Me.BtnRespaldar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnRespaldar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnRespaldar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRespaldar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRespaldar.Image = CType(resources.GetObject("BtnRespaldar.Image"), System.Drawing.Image)
        Me.BtnRespaldar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRespaldar.Location = New System.Drawing.Point(1096, 28)
        Me.BtnRespaldar.Name = "BtnRespaldar"
        Me.BtnRespaldar.Size = New System.Drawing.Size(90, 50)
        Me.BtnRespaldar.TabIndex = 22
        Me.BtnRespaldar.Text = "&Respaldo"
        Me.BtnRespaldar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnRespaldar.UseVisualStyleBackColor = False
        '
        'BtnReporteBancos
        '
        Me.BtnReporteBancos.BackColor = System.Drawing.Color.White
        Me.BtnReporteBancos.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporteBancos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporteBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporteBancos.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.BtnReporteBancos.Image = CType(resources.GetObject("BtnReporteBancos.Image"), System.Drawing.Image)
        Me.BtnReporteBancos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporteBancos.Location = New System.Drawing.Point(820, 28)
        Me.BtnReporteBancos.Name = "BtnReporteBancos"
        Me.BtnReporteBancos.Size = New System.Drawing.Size(90, 50)
        Me.BtnReporteBancos.TabIndex = 19
        Me.BtnReporteBancos.Text = "Lista &Bancos"
        Me.BtnReporteBancos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporteBancos.UseVisualStyleBackColor = False
        '
        'BtnReporte
        '
        Me.BtnReporte.BackColor = System.Drawing.Color.White
        Me.BtnReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.BtnReporte.Image = CType(resources.GetObject("BtnReporte.Image"), System.Drawing.Image)
        Me.BtnReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporte.Location = New System.Drawing.Point(728, 28)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(90, 50)
        Me.BtnReporte.TabIndex = 18
        Me.BtnReporte.Text = "Lista &Rayas"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.BackColor = System.Drawing.Color.White
        Me.cmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefrescar.Image = CType(resources.GetObject("cmdRefrescar.Image"), System.Drawing.Image)
        Me.cmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdRefrescar.Location = New System.Drawing.Point(636, 28)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(90, 50)
        Me.cmdRefrescar.TabIndex = 17
        Me.cmdRefrescar.Text = "&Refrescar"
        Me.cmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefrescar.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(196, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 491
        Me.Label9.Text = "Fecha final      :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(396, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(122, 17)
        Me.Label6.TabIndex = 490
        Me.Label6.Text = "Frecuencia pago :"
        '
        'CboPeriodoNominaConsulta
        '
        Me.CboPeriodoNominaConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboPeriodoNominaConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboPeriodoNominaConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPeriodoNominaConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboPeriodoNominaConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboPeriodoNominaConsulta.Items.AddRange(New Object() {"TODOS", "SEMANAL", "QUINCENAL"})
        Me.CboPeriodoNominaConsulta.Location = New System.Drawing.Point(512, 32)
        Me.CboPeriodoNominaConsulta.Name = "CboPeriodoNominaConsulta"
        Me.CboPeriodoNominaConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboPeriodoNominaConsulta.Size = New System.Drawing.Size(110, 24)
        Me.CboPeriodoNominaConsulta.TabIndex = 11
        '
        'ChkMostrarActivosSinDiasT
        '
        Me.ChkMostrarActivosSinDiasT.AutoSize = True
        Me.ChkMostrarActivosSinDiasT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkMostrarActivosSinDiasT.Location = New System.Drawing.Point(639, 7)
        Me.ChkMostrarActivosSinDiasT.Name = "ChkMostrarActivosSinDiasT"
        Me.ChkMostrarActivosSinDiasT.Size = New System.Drawing.Size(462, 21)
        Me.ChkMostrarActivosSinDiasT.TabIndex = 10
        Me.ChkMostrarActivosSinDiasT.Text = "Mostrar los empleados en estatus ACTIVOS pero sin dias trabajados"
        Me.ChkMostrarActivosSinDiasT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(397, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Forma de pago   :"
        '
        'CboTipoPago
        '
        Me.CboTipoPago.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoPago.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoPago.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoPago.Items.AddRange(New Object() {"TODOS", "TARJETA", "EFECTIVO"})
        Me.CboTipoPago.Location = New System.Drawing.Point(512, 6)
        Me.CboTipoPago.Name = "CboTipoPago"
        Me.CboTipoPago.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoPago.Size = New System.Drawing.Size(110, 24)
        Me.CboTipoPago.TabIndex = 12
        '
        'LblListados
        '
        Me.LblListados.AutoSize = True
        Me.LblListados.BackColor = System.Drawing.Color.Transparent
        Me.LblListados.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblListados.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblListados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblListados.Location = New System.Drawing.Point(1252, 5)
        Me.LblListados.Name = "LblListados"
        Me.LblListados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblListados.Size = New System.Drawing.Size(18, 20)
        Me.LblListados.TabIndex = 15
        Me.LblListados.Text = "0"
        '
        'lblActivos
        '
        Me.lblActivos.AutoSize = True
        Me.lblActivos.BackColor = System.Drawing.Color.Transparent
        Me.lblActivos.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActivos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActivos.Location = New System.Drawing.Point(1153, 5)
        Me.lblActivos.Name = "lblActivos"
        Me.lblActivos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActivos.Size = New System.Drawing.Size(18, 20)
        Me.lblActivos.TabIndex = 14
        Me.lblActivos.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(1191, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(77, 17)
        Me.Label5.TabIndex = 483
        Me.Label5.Text = "Listados   :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(1098, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 482
        Me.Label3.Text = "Activos :"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 83)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1274, 20)
        Me.Barra.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(397, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(118, 17)
        Me.Label4.TabIndex = 480
        Me.Label4.Text = "Filtrar empleado :"
        '
        'TxtFiltroEmpleado
        '
        Me.TxtFiltroEmpleado.AcceptsReturn = True
        Me.TxtFiltroEmpleado.BackColor = System.Drawing.Color.LightBlue
        Me.TxtFiltroEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFiltroEmpleado.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFiltroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtFiltroEmpleado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFiltroEmpleado.Location = New System.Drawing.Point(512, 58)
        Me.TxtFiltroEmpleado.MaxLength = 100
        Me.TxtFiltroEmpleado.Name = "TxtFiltroEmpleado"
        Me.TxtFiltroEmpleado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFiltroEmpleado.Size = New System.Drawing.Size(110, 23)
        Me.TxtFiltroEmpleado.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(195, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(106, 17)
        Me.Label2.TabIndex = 478
        Me.Label2.Text = "Tipo empleado:"
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(293, 5)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(100, 24)
        Me.CboTipoConsulta.TabIndex = 5
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(5, 7)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(186, 72)
        Me.LstDeptos.TabIndex = 3
        '
        'dpFechaFinConsulta
        '
        Me.dpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaFinConsulta.Location = New System.Drawing.Point(293, 57)
        Me.dpFechaFinConsulta.Name = "dpFechaFinConsulta"
        Me.dpFechaFinConsulta.Size = New System.Drawing.Size(100, 23)
        Me.dpFechaFinConsulta.TabIndex = 7
        '
        'dpFechaIniConsulta
        '
        Me.dpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaIniConsulta.Location = New System.Drawing.Point(293, 31)
        Me.dpFechaIniConsulta.Name = "dpFechaIniConsulta"
        Me.dpFechaIniConsulta.Size = New System.Drawing.Size(100, 23)
        Me.dpFechaIniConsulta.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(197, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 17)
        Me.Label8.TabIndex = 475
        Me.Label8.Text = "Fecha Inicial   :"
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.Label7)
        Me.FrameAcciones.Controls.Add(Me.LblListados)
        Me.FrameAcciones.Controls.Add(Me.ChkMostrarActivosSinDiasT)
        Me.FrameAcciones.Controls.Add(Me.Label5)
        Me.FrameAcciones.Controls.Add(Me.lblActivos)
        Me.FrameAcciones.Controls.Add(Me.Label3)
        Me.FrameAcciones.Controls.Add(Me.CboTipoPago)
        Me.FrameAcciones.Controls.Add(Me.CboPeriodoNominaConsulta)
        Me.FrameAcciones.Controls.Add(Me.BtnReporteBancosDet)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.BtnResumenNomina)
        Me.FrameAcciones.Controls.Add(Me.BtnRespaldar)
        Me.FrameAcciones.Controls.Add(Me.cmdRefrescar)
        Me.FrameAcciones.Controls.Add(Me.BtnReporte)
        Me.FrameAcciones.Controls.Add(Me.BtnReporteBancos)
        Me.FrameAcciones.Controls.Add(Me.LstDeptos)
        Me.FrameAcciones.Controls.Add(Me.TxtFiltroEmpleado)
        Me.FrameAcciones.Controls.Add(Me.dpFechaFinConsulta)
        Me.FrameAcciones.Controls.Add(Me.dpFechaIniConsulta)
        Me.FrameAcciones.Controls.Add(Me.CboTipoConsulta)
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.Label9)
        Me.FrameAcciones.Controls.Add(Me.Label8)
        Me.FrameAcciones.Controls.Add(Me.Label6)
        Me.FrameAcciones.Controls.Add(Me.Label1)
        Me.FrameAcciones.Controls.Add(Me.Label4)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 456)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1276, 105)
        Me.FrameAcciones.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(1007, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(113, 17)
        Me.Label7.TabIndex = 492
        Me.Label7.Text = "Total empleados"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColClave, Me.ColNombre, Me.ColDepto, Me.ColNombre_Departamento, Me.ColSubDepartamento, Me.ColPuesto, Me.ColDiasTrab, Me.ColSalDia, Me.ColSueldo, Me.ColPercepciones, Me.ColTotal, Me.ColTipo})
        Me.Grid.ContextMenuStrip = Me.MenuAuxiliarGrid
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1276, 454)
        Me.Grid.TabIndex = 17
        '
        'ColClave
        '
        Me.ColClave.HeaderText = "Clave"
        Me.ColClave.Name = "ColClave"
        Me.ColClave.Width = 50
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.Width = 270
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 40
        '
        'ColNombre_Departamento
        '
        Me.ColNombre_Departamento.HeaderText = "Nombre_del_departamento"
        Me.ColNombre_Departamento.Name = "ColNombre_Departamento"
        Me.ColNombre_Departamento.Width = 150
        '
        'ColSubDepartamento
        '
        Me.ColSubDepartamento.HeaderText = "Subdepartamento"
        Me.ColSubDepartamento.Name = "ColSubDepartamento"
        Me.ColSubDepartamento.Width = 125
        '
        'ColPuesto
        '
        Me.ColPuesto.HeaderText = "Puesto"
        Me.ColPuesto.Name = "ColPuesto"
        Me.ColPuesto.Width = 125
        '
        'ColDiasTrab
        '
        Me.ColDiasTrab.HeaderText = "DT"
        Me.ColDiasTrab.Name = "ColDiasTrab"
        Me.ColDiasTrab.Width = 40
        '
        'ColSalDia
        '
        Me.ColSalDia.HeaderText = "Sal_Dia"
        Me.ColSalDia.Name = "ColSalDia"
        Me.ColSalDia.Width = 70
        '
        'ColSueldo
        '
        Me.ColSueldo.HeaderText = "Sueldo-Deducc"
        Me.ColSueldo.Name = "ColSueldo"
        '
        'ColPercepciones
        '
        Me.ColPercepciones.HeaderText = "Complemento"
        Me.ColPercepciones.Name = "ColPercepciones"
        Me.ColPercepciones.Width = 80
        '
        'ColTotal
        '
        Me.ColTotal.HeaderText = "Total_Pagar"
        Me.ColTotal.Name = "ColTotal"
        Me.ColTotal.Width = 85
        '
        'ColTipo
        '
        Me.ColTipo.HeaderText = "Tipo"
        Me.ColTipo.Name = "ColTipo"
        Me.ColTipo.Width = 80
        '
        'MenuAuxiliarGrid
        '
        Me.MenuAuxiliarGrid.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuAuxiliarGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuPersonalizarVista, Me.SubMenuExportarTablaAMicrosoftExcel, Me.ModoDeSeleccionDeRegistrosToolStripMenuItem})
        Me.MenuAuxiliarGrid.Name = "MenuAuxiliarGrid"
        Me.MenuAuxiliarGrid.Size = New System.Drawing.Size(294, 82)
        '
        'SubMenuPersonalizarVista
        '
        Me.SubMenuPersonalizarVista.Image = CType(resources.GetObject("SubMenuPersonalizarVista.Image"), System.Drawing.Image)
        Me.SubMenuPersonalizarVista.Name = "SubMenuPersonalizarVista"
        Me.SubMenuPersonalizarVista.Size = New System.Drawing.Size(293, 26)
        Me.SubMenuPersonalizarVista.Text = "Personalizar la vista actual"
        '
        'SubMenuExportarTablaAMicrosoftExcel
        '
        Me.SubMenuExportarTablaAMicrosoftExcel.Image = CType(resources.GetObject("SubMenuExportarTablaAMicrosoftExcel.Image"), System.Drawing.Image)
        Me.SubMenuExportarTablaAMicrosoftExcel.Name = "SubMenuExportarTablaAMicrosoftExcel"
        Me.SubMenuExportarTablaAMicrosoftExcel.Size = New System.Drawing.Size(293, 26)
        Me.SubMenuExportarTablaAMicrosoftExcel.Text = "Exportar tabla a microsoft excel"
        '
        'ModoDeSeleccionDeRegistrosToolStripMenuItem
        '
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SubMenuSeleccionPorCelda, Me.SubMenuSeleccionarPorFilaCompleta})
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Image = CType(resources.GetObject("ModoDeSeleccionDeRegistrosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Name = "ModoDeSeleccionDeRegistrosToolStripMenuItem"
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Size = New System.Drawing.Size(293, 26)
        Me.ModoDeSeleccionDeRegistrosToolStripMenuItem.Text = "Modo de seleccion de registros"
        '
        'SubMenuSeleccionPorCelda
        '
        Me.SubMenuSeleccionPorCelda.Image = CType(resources.GetObject("SubMenuSeleccionPorCelda.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionPorCelda.Name = "SubMenuSeleccionPorCelda"
        Me.SubMenuSeleccionPorCelda.Size = New System.Drawing.Size(279, 26)
        Me.SubMenuSeleccionPorCelda.Text = "Seleccionar por celda libre"
        '
        'SubMenuSeleccionarPorFilaCompleta
        '
        Me.SubMenuSeleccionarPorFilaCompleta.Checked = True
        Me.SubMenuSeleccionarPorFilaCompleta.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SubMenuSeleccionarPorFilaCompleta.Image = CType(resources.GetObject("SubMenuSeleccionarPorFilaCompleta.Image"), System.Drawing.Image)
        Me.SubMenuSeleccionarPorFilaCompleta.Name = "SubMenuSeleccionarPorFilaCompleta"
        Me.SubMenuSeleccionarPorFilaCompleta.Size = New System.Drawing.Size(279, 26)
        Me.SubMenuSeleccionarPorFilaCompleta.Text = "Seleccionar por fila completa"
        '
        'ErpLista_Nominas_Rayas_Detallados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1276, 561)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ErpLista_Nominas_Rayas_Detallados"
        Me.Text = "LISTA DE RAYAS DETALLADOS"
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuAuxiliarGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BtnReporteBancosDet As Button
    Private WithEvents BtnResumenNomina As Button
    Private WithEvents BtnRespaldar As Button
    Private WithEvents BtnReporteBancos As Button
    Private WithEvents BtnReporte As Button
    Friend WithEvents Label9 As Label
    Public WithEvents Label6 As Label
    Public WithEvents CboPeriodoNominaConsulta As ComboBox
    Friend WithEvents ChkMostrarActivosSinDiasT As CheckBox
    Public WithEvents Label1 As Label
    Public WithEvents CboTipoPago As ComboBox
    Public WithEvents LblListados As Label
    Public WithEvents lblActivos As Label
    Private WithEvents cmdRefrescar As Button
    Public WithEvents Label5 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Barra As ProgressBar
    Public WithEvents Label4 As Label
    Public WithEvents TxtFiltroEmpleado As TextBox
    Public WithEvents Label2 As Label
    Public WithEvents CboTipoConsulta As ComboBox
    Friend WithEvents LstDeptos As ListBox
    Friend WithEvents dpFechaFinConsulta As DateTimePicker
    Friend WithEvents dpFechaIniConsulta As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents FrameAcciones As Panel
    Public WithEvents Label7 As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents ColClave As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre_Departamento As DataGridViewTextBoxColumn
    Friend WithEvents ColSubDepartamento As DataGridViewTextBoxColumn
    Friend WithEvents ColPuesto As DataGridViewTextBoxColumn
    Friend WithEvents ColDiasTrab As DataGridViewTextBoxColumn
    Friend WithEvents ColSalDia As DataGridViewTextBoxColumn
    Friend WithEvents ColSueldo As DataGridViewTextBoxColumn
    Friend WithEvents ColPercepciones As DataGridViewTextBoxColumn
    Friend WithEvents ColTotal As DataGridViewTextBoxColumn
    Friend WithEvents ColTipo As DataGridViewTextBoxColumn
    Friend WithEvents MenuAuxiliarGrid As ContextMenuStrip
    Friend WithEvents SubMenuPersonalizarVista As ToolStripMenuItem
    Friend WithEvents SubMenuExportarTablaAMicrosoftExcel As ToolStripMenuItem
    Friend WithEvents ModoDeSeleccionDeRegistrosToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionPorCelda As ToolStripMenuItem
    Friend WithEvents SubMenuSeleccionarPorFilaCompleta As ToolStripMenuItem
End Class
