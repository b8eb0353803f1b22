<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCargaPrespuestosGts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCargaPrespuestosGts))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpBase = New System.Windows.Forms.TableLayoutPanel()
        Me.pnl_Filtros = New System.Windows.Forms.Panel()
        Me.txt_concepto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEmpSuc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Importar = New System.Windows.Forms.Button()
        Me.chkLitros = New System.Windows.Forms.CheckBox()
        Me.PictureBoxLoading = New System.Windows.Forms.PictureBox()
        Me.chk_Reporte = New System.Windows.Forms.CheckBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.CmdRevisar = New System.Windows.Forms.Button()
        Me.txt_Nombre = New System.Windows.Forms.TextBox()
        Me.splt_Contenedor = New System.Windows.Forms.SplitContainer()
        Me.pnl_select = New System.Windows.Forms.Panel()
        Me.dgv_Filtros = New System.Windows.Forms.DataGridView()
        Me.pnl_superior1 = New System.Windows.Forms.Panel()
        Me.tlp_botones = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_sucursal = New System.Windows.Forms.Button()
        Me.btn_empelado = New System.Windows.Forms.Button()
        Me.pnl_detalle = New System.Windows.Forms.Panel()
        Me.tlp_GridDetalle = New System.Windows.Forms.TableLayoutPanel()
        Me.dgv_totales = New System.Windows.Forms.DataGridView()
        Me.ENERO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FEBRERO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MARZO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ABRIL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAYO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JUNIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JULIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AGOSTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SEPTIEMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OCTUBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOVIEMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DICIEMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_detalle = New System.Windows.Forms.DataGridView()
        Me.pnl_superior2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nud_Ejercicio = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Ejercicio = New System.Windows.Forms.Label()
        Me.btn_selAll = New System.Windows.Forms.Button()
        Me.tlpBase.SuspendLayout()
        Me.pnl_Filtros.SuspendLayout()
        CType(Me.PictureBoxLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splt_Contenedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splt_Contenedor.Panel1.SuspendLayout()
        Me.splt_Contenedor.Panel2.SuspendLayout()
        Me.splt_Contenedor.SuspendLayout()
        Me.pnl_select.SuspendLayout()
        CType(Me.dgv_Filtros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_superior1.SuspendLayout()
        Me.tlp_botones.SuspendLayout()
        Me.pnl_detalle.SuspendLayout()
        Me.tlp_GridDetalle.SuspendLayout()
        CType(Me.dgv_totales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_detalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_superior2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Ejercicio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpBase
        '
        Me.tlpBase.ColumnCount = 1
        Me.tlpBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBase.Controls.Add(Me.pnl_Filtros, 0, 1)
        Me.tlpBase.Controls.Add(Me.splt_Contenedor, 0, 0)
        Me.tlpBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpBase.Location = New System.Drawing.Point(0, 0)
        Me.tlpBase.Name = "tlpBase"
        Me.tlpBase.RowCount = 2
        Me.tlpBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tlpBase.Size = New System.Drawing.Size(1074, 579)
        Me.tlpBase.TabIndex = 0
        '
        'pnl_Filtros
        '
        Me.pnl_Filtros.Controls.Add(Me.txt_concepto)
        Me.pnl_Filtros.Controls.Add(Me.Label4)
        Me.pnl_Filtros.Controls.Add(Me.txtEmpSuc)
        Me.pnl_Filtros.Controls.Add(Me.Label3)
        Me.pnl_Filtros.Controls.Add(Me.btn_Importar)
        Me.pnl_Filtros.Controls.Add(Me.chkLitros)
        Me.pnl_Filtros.Controls.Add(Me.PictureBoxLoading)
        Me.pnl_Filtros.Controls.Add(Me.chk_Reporte)
        Me.pnl_Filtros.Controls.Add(Me.CmdSalir)
        Me.pnl_Filtros.Controls.Add(Me.Button1)
        Me.pnl_Filtros.Controls.Add(Me.btnBuscar)
        Me.pnl_Filtros.Controls.Add(Me.CmdRevisar)
        Me.pnl_Filtros.Controls.Add(Me.txt_Nombre)
        Me.pnl_Filtros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Filtros.Location = New System.Drawing.Point(3, 492)
        Me.pnl_Filtros.Name = "pnl_Filtros"
        Me.pnl_Filtros.Size = New System.Drawing.Size(1068, 84)
        Me.pnl_Filtros.TabIndex = 0
        '
        'txt_concepto
        '
        Me.txt_concepto.Location = New System.Drawing.Point(453, 60)
        Me.txt_concepto.Name = "txt_concepto"
        Me.txt_concepto.Size = New System.Drawing.Size(268, 20)
        Me.txt_concepto.TabIndex = 726
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(451, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 13)
        Me.Label4.TabIndex = 725
        Me.Label4.Text = "BUSCAR CONCEPTO "
        '
        'txtEmpSuc
        '
        Me.txtEmpSuc.Location = New System.Drawing.Point(453, 21)
        Me.txtEmpSuc.Name = "txtEmpSuc"
        Me.txtEmpSuc.Size = New System.Drawing.Size(268, 20)
        Me.txtEmpSuc.TabIndex = 724
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(451, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 13)
        Me.Label3.TabIndex = 723
        Me.Label3.Text = "BUSCAR EMPLEADO / SUCURSAL"
        '
        'btn_Importar
        '
        Me.btn_Importar.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.btn_Importar.FlatAppearance.BorderSize = 0
        Me.btn_Importar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Importar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Importar.ForeColor = System.Drawing.Color.White
        Me.btn_Importar.Location = New System.Drawing.Point(322, 9)
        Me.btn_Importar.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_Importar.Name = "btn_Importar"
        Me.btn_Importar.Size = New System.Drawing.Size(113, 33)
        Me.btn_Importar.TabIndex = 722
        Me.btn_Importar.Text = "Importar"
        Me.btn_Importar.UseVisualStyleBackColor = False
        '
        'chkLitros
        '
        Me.chkLitros.AutoSize = True
        Me.chkLitros.Checked = True
        Me.chkLitros.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLitros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLitros.Location = New System.Drawing.Point(12, 23)
        Me.chkLitros.Name = "chkLitros"
        Me.chkLitros.Size = New System.Drawing.Size(98, 19)
        Me.chkLitros.TabIndex = 721
        Me.chkLitros.Text = "Ocultar Litros"
        Me.chkLitros.UseVisualStyleBackColor = True
        '
        'PictureBoxLoading
        '
        Me.PictureBoxLoading.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxLoading.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBoxLoading.Image = CType(resources.GetObject("PictureBoxLoading.Image"), System.Drawing.Image)
        Me.PictureBoxLoading.Location = New System.Drawing.Point(722, 19)
        Me.PictureBoxLoading.Name = "PictureBoxLoading"
        Me.PictureBoxLoading.Size = New System.Drawing.Size(68, 54)
        Me.PictureBoxLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxLoading.TabIndex = 718
        Me.PictureBoxLoading.TabStop = False
        Me.PictureBoxLoading.Visible = False
        '
        'chk_Reporte
        '
        Me.chk_Reporte.AutoSize = True
        Me.chk_Reporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Reporte.Location = New System.Drawing.Point(12, 5)
        Me.chk_Reporte.Name = "chk_Reporte"
        Me.chk_Reporte.Size = New System.Drawing.Size(70, 19)
        Me.chk_Reporte.TabIndex = 720
        Me.chk_Reporte.Text = "Reporte"
        Me.chk_Reporte.UseVisualStyleBackColor = True
        '
        'CmdSalir
        '
        Me.CmdSalir.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(1009, 18)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(50, 52)
        Me.CmdSalir.TabIndex = 719
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(205, 9)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 33)
        Me.Button1.TabIndex = 648
        Me.Button1.Text = "Exportar"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnBuscar.BackColor = System.Drawing.Color.White
        Me.btnBuscar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnBuscar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(791, 19)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(103, 52)
        Me.btnBuscar.TabIndex = 647
        Me.btnBuscar.Text = "Consultar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'CmdRevisar
        '
        Me.CmdRevisar.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CmdRevisar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CmdRevisar.BackColor = System.Drawing.Color.White
        Me.CmdRevisar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.CmdRevisar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRevisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRevisar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRevisar.ForeColor = System.Drawing.Color.MediumBlue
        Me.CmdRevisar.Image = CType(resources.GetObject("CmdRevisar.Image"), System.Drawing.Image)
        Me.CmdRevisar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdRevisar.Location = New System.Drawing.Point(900, 19)
        Me.CmdRevisar.Name = "CmdRevisar"
        Me.CmdRevisar.Size = New System.Drawing.Size(103, 52)
        Me.CmdRevisar.TabIndex = 596
        Me.CmdRevisar.Text = "Aplicar Cambios"
        Me.CmdRevisar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdRevisar.UseVisualStyleBackColor = False
        '
        'txt_Nombre
        '
        Me.txt_Nombre.Enabled = False
        Me.txt_Nombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Nombre.Location = New System.Drawing.Point(12, 45)
        Me.txt_Nombre.Name = "txt_Nombre"
        Me.txt_Nombre.Size = New System.Drawing.Size(424, 26)
        Me.txt_Nombre.TabIndex = 6
        '
        'splt_Contenedor
        '
        Me.splt_Contenedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.splt_Contenedor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splt_Contenedor.Location = New System.Drawing.Point(3, 3)
        Me.splt_Contenedor.Name = "splt_Contenedor"
        '
        'splt_Contenedor.Panel1
        '
        Me.splt_Contenedor.Panel1.Controls.Add(Me.pnl_select)
        Me.splt_Contenedor.Panel1.Controls.Add(Me.pnl_superior1)
        '
        'splt_Contenedor.Panel2
        '
        Me.splt_Contenedor.Panel2.Controls.Add(Me.pnl_detalle)
        Me.splt_Contenedor.Panel2.Controls.Add(Me.pnl_superior2)
        Me.splt_Contenedor.Size = New System.Drawing.Size(1068, 483)
        Me.splt_Contenedor.SplitterDistance = 214
        Me.splt_Contenedor.TabIndex = 1
        '
        'pnl_select
        '
        Me.pnl_select.Controls.Add(Me.dgv_Filtros)
        Me.pnl_select.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_select.Location = New System.Drawing.Point(0, 40)
        Me.pnl_select.Name = "pnl_select"
        Me.pnl_select.Size = New System.Drawing.Size(210, 439)
        Me.pnl_select.TabIndex = 1
        '
        'dgv_Filtros
        '
        Me.dgv_Filtros.AllowUserToAddRows = False
        Me.dgv_Filtros.AllowUserToDeleteRows = False
        Me.dgv_Filtros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_Filtros.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Filtros.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv_Filtros.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.IndianRed
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Filtros.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_Filtros.ColumnHeadersHeight = 29
        Me.dgv_Filtros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_Filtros.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Filtros.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgv_Filtros.EnableHeadersVisualStyles = False
        Me.dgv_Filtros.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.dgv_Filtros.Location = New System.Drawing.Point(0, 0)
        Me.dgv_Filtros.Name = "dgv_Filtros"
        Me.dgv_Filtros.ReadOnly = True
        Me.dgv_Filtros.RowHeadersVisible = False
        Me.dgv_Filtros.RowHeadersWidth = 51
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MistyRose
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv_Filtros.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_Filtros.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Filtros.Size = New System.Drawing.Size(210, 439)
        Me.dgv_Filtros.TabIndex = 573
        '
        'pnl_superior1
        '
        Me.pnl_superior1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_superior1.Controls.Add(Me.tlp_botones)
        Me.pnl_superior1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_superior1.Location = New System.Drawing.Point(0, 0)
        Me.pnl_superior1.Name = "pnl_superior1"
        Me.pnl_superior1.Size = New System.Drawing.Size(210, 40)
        Me.pnl_superior1.TabIndex = 0
        '
        'tlp_botones
        '
        Me.tlp_botones.ColumnCount = 2
        Me.tlp_botones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_botones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_botones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp_botones.Controls.Add(Me.btn_sucursal, 1, 0)
        Me.tlp_botones.Controls.Add(Me.btn_empelado, 0, 0)
        Me.tlp_botones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_botones.Location = New System.Drawing.Point(0, 0)
        Me.tlp_botones.Name = "tlp_botones"
        Me.tlp_botones.RowCount = 1
        Me.tlp_botones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_botones.Size = New System.Drawing.Size(206, 36)
        Me.tlp_botones.TabIndex = 0
        '
        'btn_sucursal
        '
        Me.btn_sucursal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_sucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sucursal.Location = New System.Drawing.Point(106, 3)
        Me.btn_sucursal.Name = "btn_sucursal"
        Me.btn_sucursal.Size = New System.Drawing.Size(97, 30)
        Me.btn_sucursal.TabIndex = 1
        Me.btn_sucursal.Text = "SUCURSAL"
        Me.btn_sucursal.UseVisualStyleBackColor = True
        '
        'btn_empelado
        '
        Me.btn_empelado.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_empelado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn_empelado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_empelado.Location = New System.Drawing.Point(3, 3)
        Me.btn_empelado.Name = "btn_empelado"
        Me.btn_empelado.Size = New System.Drawing.Size(97, 30)
        Me.btn_empelado.TabIndex = 2
        Me.btn_empelado.Text = "EMPLEADO"
        Me.btn_empelado.UseVisualStyleBackColor = False
        '
        'pnl_detalle
        '
        Me.pnl_detalle.Controls.Add(Me.tlp_GridDetalle)
        Me.pnl_detalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_detalle.Location = New System.Drawing.Point(0, 40)
        Me.pnl_detalle.Name = "pnl_detalle"
        Me.pnl_detalle.Size = New System.Drawing.Size(846, 439)
        Me.pnl_detalle.TabIndex = 1
        '
        'tlp_GridDetalle
        '
        Me.tlp_GridDetalle.ColumnCount = 1
        Me.tlp_GridDetalle.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_GridDetalle.Controls.Add(Me.dgv_totales, 0, 1)
        Me.tlp_GridDetalle.Controls.Add(Me.dgv_detalle, 0, 0)
        Me.tlp_GridDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_GridDetalle.Location = New System.Drawing.Point(0, 0)
        Me.tlp_GridDetalle.Name = "tlp_GridDetalle"
        Me.tlp_GridDetalle.RowCount = 2
        Me.tlp_GridDetalle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_GridDetalle.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.tlp_GridDetalle.Size = New System.Drawing.Size(846, 439)
        Me.tlp_GridDetalle.TabIndex = 575
        '
        'dgv_totales
        '
        Me.dgv_totales.AllowUserToAddRows = False
        Me.dgv_totales.AllowUserToDeleteRows = False
        Me.dgv_totales.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_totales.BackgroundColor = System.Drawing.Color.White
        Me.dgv_totales.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.IndianRed
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_totales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_totales.ColumnHeadersHeight = 29
        Me.dgv_totales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_totales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ENERO, Me.FEBRERO, Me.MARZO, Me.ABRIL, Me.MAYO, Me.JUNIO, Me.JULIO, Me.AGOSTO, Me.SEPTIEMBRE, Me.OCTUBRE, Me.NOVIEMBRE, Me.DICIEMBRE, Me.TOTAL})
        Me.dgv_totales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_totales.EnableHeadersVisualStyles = False
        Me.dgv_totales.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.dgv_totales.Location = New System.Drawing.Point(3, 361)
        Me.dgv_totales.Name = "dgv_totales"
        Me.dgv_totales.RowHeadersVisible = False
        Me.dgv_totales.RowHeadersWidth = 51
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MistyRose
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv_totales.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgv_totales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_totales.Size = New System.Drawing.Size(840, 75)
        Me.dgv_totales.TabIndex = 575
        '
        'ENERO
        '
        Me.ENERO.HeaderText = "ENERO"
        Me.ENERO.MinimumWidth = 6
        Me.ENERO.Name = "ENERO"
        Me.ENERO.Width = 80
        '
        'FEBRERO
        '
        Me.FEBRERO.HeaderText = "FEBRERO"
        Me.FEBRERO.MinimumWidth = 6
        Me.FEBRERO.Name = "FEBRERO"
        Me.FEBRERO.Width = 97
        '
        'MARZO
        '
        Me.MARZO.HeaderText = "MARZO"
        Me.MARZO.MinimumWidth = 6
        Me.MARZO.Name = "MARZO"
        Me.MARZO.Width = 81
        '
        'ABRIL
        '
        Me.ABRIL.HeaderText = "ABRIL"
        Me.ABRIL.MinimumWidth = 6
        Me.ABRIL.Name = "ABRIL"
        Me.ABRIL.Width = 70
        '
        'MAYO
        '
        Me.MAYO.HeaderText = "MAYO"
        Me.MAYO.MinimumWidth = 6
        Me.MAYO.Name = "MAYO"
        Me.MAYO.Width = 71
        '
        'JUNIO
        '
        Me.JUNIO.HeaderText = "JUNIO"
        Me.JUNIO.MinimumWidth = 6
        Me.JUNIO.Name = "JUNIO"
        Me.JUNIO.Width = 72
        '
        'JULIO
        '
        Me.JULIO.HeaderText = "JULIO"
        Me.JULIO.MinimumWidth = 6
        Me.JULIO.Name = "JULIO"
        Me.JULIO.Width = 70
        '
        'AGOSTO
        '
        Me.AGOSTO.HeaderText = "AGOSTO"
        Me.AGOSTO.MinimumWidth = 6
        Me.AGOSTO.Name = "AGOSTO"
        Me.AGOSTO.Width = 91
        '
        'SEPTIEMBRE
        '
        Me.SEPTIEMBRE.HeaderText = "SEPTIEMBRE"
        Me.SEPTIEMBRE.MinimumWidth = 6
        Me.SEPTIEMBRE.Name = "SEPTIEMBRE"
        Me.SEPTIEMBRE.Width = 118
        '
        'OCTUBRE
        '
        Me.OCTUBRE.HeaderText = "OCTUBRE"
        Me.OCTUBRE.MinimumWidth = 6
        Me.OCTUBRE.Name = "OCTUBRE"
        Me.OCTUBRE.Width = 98
        '
        'NOVIEMBRE
        '
        Me.NOVIEMBRE.HeaderText = "NOVIEMBRE"
        Me.NOVIEMBRE.MinimumWidth = 6
        Me.NOVIEMBRE.Name = "NOVIEMBRE"
        Me.NOVIEMBRE.Width = 112
        '
        'DICIEMBRE
        '
        Me.DICIEMBRE.HeaderText = "DICIEMBRE"
        Me.DICIEMBRE.MinimumWidth = 6
        Me.DICIEMBRE.Name = "DICIEMBRE"
        Me.DICIEMBRE.Width = 104
        '
        'TOTAL
        '
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.MinimumWidth = 6
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.Width = 77
        '
        'dgv_detalle
        '
        Me.dgv_detalle.AllowUserToAddRows = False
        Me.dgv_detalle.AllowUserToDeleteRows = False
        Me.dgv_detalle.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_detalle.BackgroundColor = System.Drawing.Color.White
        Me.dgv_detalle.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.IndianRed
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_detalle.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv_detalle.ColumnHeadersHeight = 29
        Me.dgv_detalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_detalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_detalle.EnableHeadersVisualStyles = False
        Me.dgv_detalle.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.dgv_detalle.Location = New System.Drawing.Point(3, 3)
        Me.dgv_detalle.Name = "dgv_detalle"
        Me.dgv_detalle.RowHeadersVisible = False
        Me.dgv_detalle.RowHeadersWidth = 51
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MistyRose
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv_detalle.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgv_detalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_detalle.Size = New System.Drawing.Size(840, 352)
        Me.dgv_detalle.TabIndex = 574
        '
        'pnl_superior2
        '
        Me.pnl_superior2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnl_superior2.Controls.Add(Me.btn_selAll)
        Me.pnl_superior2.Controls.Add(Me.PictureBox2)
        Me.pnl_superior2.Controls.Add(Me.Label2)
        Me.pnl_superior2.Controls.Add(Me.PictureBox1)
        Me.pnl_superior2.Controls.Add(Me.Label1)
        Me.pnl_superior2.Controls.Add(Me.nud_Ejercicio)
        Me.pnl_superior2.Controls.Add(Me.lbl_Ejercicio)
        Me.pnl_superior2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_superior2.Location = New System.Drawing.Point(0, 0)
        Me.pnl_superior2.Name = "pnl_superior2"
        Me.pnl_superior2.Size = New System.Drawing.Size(846, 40)
        Me.pnl_superior2.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox2.Location = New System.Drawing.Point(207, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(28, 19)
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "AUTORIZAR"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(15, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(28, 19)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "INFORMACION A CARGAR"
        '
        'nud_Ejercicio
        '
        Me.nud_Ejercicio.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.nud_Ejercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_Ejercicio.Location = New System.Drawing.Point(756, 6)
        Me.nud_Ejercicio.Maximum = New Decimal(New Integer() {9000, 0, 0, 0})
        Me.nud_Ejercicio.Minimum = New Decimal(New Integer() {2025, 0, 0, 0})
        Me.nud_Ejercicio.Name = "nud_Ejercicio"
        Me.nud_Ejercicio.Size = New System.Drawing.Size(75, 24)
        Me.nud_Ejercicio.TabIndex = 3
        Me.nud_Ejercicio.Value = New Decimal(New Integer() {2025, 0, 0, 0})
        '
        'lbl_Ejercicio
        '
        Me.lbl_Ejercicio.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Ejercicio.AutoSize = True
        Me.lbl_Ejercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Ejercicio.Location = New System.Drawing.Point(671, 10)
        Me.lbl_Ejercicio.Name = "lbl_Ejercicio"
        Me.lbl_Ejercicio.Size = New System.Drawing.Size(79, 16)
        Me.lbl_Ejercicio.TabIndex = 2
        Me.lbl_Ejercicio.Text = "EJERCICIO:"
        '
        'btn_selAll
        '
        Me.btn_selAll.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_selAll.BackColor = System.Drawing.Color.Brown
        Me.btn_selAll.FlatAppearance.BorderSize = 0
        Me.btn_selAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_selAll.ForeColor = System.Drawing.Color.White
        Me.btn_selAll.Location = New System.Drawing.Point(465, 1)
        Me.btn_selAll.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_selAll.Name = "btn_selAll"
        Me.btn_selAll.Size = New System.Drawing.Size(103, 34)
        Me.btn_selAll.TabIndex = 727
        Me.btn_selAll.Text = "SEL. TODO"
        Me.btn_selAll.UseVisualStyleBackColor = False
        '
        'frmCargaPrespuestosGts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1074, 579)
        Me.Controls.Add(Me.tlpBase)
        Me.Name = "frmCargaPrespuestosGts"
        Me.Text = "frmCargaPrespuestosGts"
        Me.tlpBase.ResumeLayout(False)
        Me.pnl_Filtros.ResumeLayout(False)
        Me.pnl_Filtros.PerformLayout()
        CType(Me.PictureBoxLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splt_Contenedor.Panel1.ResumeLayout(False)
        Me.splt_Contenedor.Panel2.ResumeLayout(False)
        CType(Me.splt_Contenedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splt_Contenedor.ResumeLayout(False)
        Me.pnl_select.ResumeLayout(False)
        CType(Me.dgv_Filtros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_superior1.ResumeLayout(False)
        Me.tlp_botones.ResumeLayout(False)
        Me.pnl_detalle.ResumeLayout(False)
        Me.tlp_GridDetalle.ResumeLayout(False)
        CType(Me.dgv_totales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_detalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_superior2.ResumeLayout(False)
        Me.pnl_superior2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Ejercicio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpBase As TableLayoutPanel
    Friend WithEvents pnl_Filtros As Panel
    Friend WithEvents splt_Contenedor As SplitContainer
    Friend WithEvents pnl_select As Panel
    Friend WithEvents pnl_superior1 As Panel
    Friend WithEvents pnl_detalle As Panel
    Friend WithEvents pnl_superior2 As Panel
    Friend WithEvents tlp_botones As TableLayoutPanel
    Friend WithEvents btn_empelado As Button
    Friend WithEvents btn_sucursal As Button
    Friend WithEvents nud_Ejercicio As NumericUpDown
    Friend WithEvents lbl_Ejercicio As Label
    Friend WithEvents dgv_Filtros As DataGridView
    Friend WithEvents dgv_detalle As DataGridView
    Friend WithEvents txt_Nombre As TextBox
    Private WithEvents CmdRevisar As Button
    Private WithEvents btnBuscar As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBoxLoading As PictureBox
    Private WithEvents CmdSalir As Button
    Friend WithEvents chk_Reporte As CheckBox
    Friend WithEvents chkLitros As CheckBox
    Friend WithEvents btn_Importar As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtEmpSuc As TextBox
    Friend WithEvents txt_concepto As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tlp_GridDetalle As TableLayoutPanel
    Friend WithEvents dgv_totales As DataGridView
    Friend WithEvents ENERO As DataGridViewTextBoxColumn
    Friend WithEvents FEBRERO As DataGridViewTextBoxColumn
    Friend WithEvents MARZO As DataGridViewTextBoxColumn
    Friend WithEvents ABRIL As DataGridViewTextBoxColumn
    Friend WithEvents MAYO As DataGridViewTextBoxColumn
    Friend WithEvents JUNIO As DataGridViewTextBoxColumn
    Friend WithEvents JULIO As DataGridViewTextBoxColumn
    Friend WithEvents AGOSTO As DataGridViewTextBoxColumn
    Friend WithEvents SEPTIEMBRE As DataGridViewTextBoxColumn
    Friend WithEvents OCTUBRE As DataGridViewTextBoxColumn
    Friend WithEvents NOVIEMBRE As DataGridViewTextBoxColumn
    Friend WithEvents DICIEMBRE As DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As DataGridViewTextBoxColumn
    Friend WithEvents btn_selAll As Button
End Class
