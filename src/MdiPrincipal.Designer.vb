<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MdiPrincipal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiPrincipal))
        Me.ClientArea = New Guifreaks.NavigationBar.NaviBandClientArea(Me.components)
        Me.Reporte = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        Me.panelSideMenu = New System.Windows.Forms.Panel()
        Me.panelReportesSubMenu = New System.Windows.Forms.Panel()
        Me.btnReportes = New System.Windows.Forms.Button()
        Me.panelComisionesSubMenu = New System.Windows.Forms.Panel()
        Me.btnComisiones = New System.Windows.Forms.Button()
        Me.Panel_Incidencias = New System.Windows.Forms.Panel()
        Me.panelOperacionesSubMenu = New System.Windows.Forms.Panel()
        Me.btnOperaciones = New System.Windows.Forms.Button()
        Me.panelGeneralSubMenu = New System.Windows.Forms.Panel()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.CboEmpresas = New System.Windows.Forms.ComboBox()
        Me.btnModulo = New System.Windows.Forms.Button()
        Me.PanelLogo = New System.Windows.Forms.Panel()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.lblTituloPantalla = New System.Windows.Forms.Label()
        Me.PanelBarraTitulo = New System.Windows.Forms.Panel()
        Me.btnInc = New System.Windows.Forms.Button()
        Me.btnSincArcSAT = New System.Windows.Forms.Button()
        Me.BtnSincReportes = New System.Windows.Forms.Button()
        Me.btnMinimizar = New System.Windows.Forms.Button()
        Me.btnMaximizar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lblModulo = New System.Windows.Forms.Label()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.lblUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblCopyrigth = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblTituloAplicacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblVersionApp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblEmpresaAplicacion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ilMdi = New System.Windows.Forms.ImageList(Me.components)
        Me.ilMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.iMdiIcon = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControlX = New System.Windows.Forms.TabControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.panelSideMenu.SuspendLayout()
        Me.PanelLogo.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBarraTitulo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClientArea
        '
        Me.ClientArea.Location = New System.Drawing.Point(341, 143)
        Me.ClientArea.Name = "ClientArea"
        Me.ClientArea.Size = New System.Drawing.Size(196, 500)
        Me.ClientArea.TabIndex = 0
        '
        'panelSideMenu
        '
        Me.panelSideMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelSideMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panelSideMenu.Controls.Add(Me.panelReportesSubMenu)
        Me.panelSideMenu.Controls.Add(Me.btnReportes)
        Me.panelSideMenu.Controls.Add(Me.panelComisionesSubMenu)
        Me.panelSideMenu.Controls.Add(Me.btnComisiones)
        Me.panelSideMenu.Controls.Add(Me.Panel_Incidencias)
        Me.panelSideMenu.Controls.Add(Me.panelOperacionesSubMenu)
        Me.panelSideMenu.Controls.Add(Me.btnOperaciones)
        Me.panelSideMenu.Controls.Add(Me.panelGeneralSubMenu)
        Me.panelSideMenu.Controls.Add(Me.btnGeneral)
        Me.panelSideMenu.Controls.Add(Me.CboEmpresas)
        Me.panelSideMenu.Controls.Add(Me.btnModulo)
        Me.panelSideMenu.Controls.Add(Me.PanelLogo)
        Me.panelSideMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelSideMenu.Location = New System.Drawing.Point(0, 37)
        Me.panelSideMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelSideMenu.Name = "panelSideMenu"
        Me.panelSideMenu.Size = New System.Drawing.Size(292, 721)
        Me.panelSideMenu.TabIndex = 50
        '
        'panelReportesSubMenu
        '
        Me.panelReportesSubMenu.AutoScroll = True
        Me.panelReportesSubMenu.AutoScrollMargin = New System.Drawing.Size(0, 450)
        Me.panelReportesSubMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelReportesSubMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelReportesSubMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelReportesSubMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelReportesSubMenu.Location = New System.Drawing.Point(0, 346)
        Me.panelReportesSubMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelReportesSubMenu.Name = "panelReportesSubMenu"
        Me.panelReportesSubMenu.Size = New System.Drawing.Size(292, 7)
        Me.panelReportesSubMenu.TabIndex = 87
        '
        'btnReportes
        '
        Me.btnReportes.BackColor = System.Drawing.Color.Transparent
        Me.btnReportes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnReportes.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnReportes.FlatAppearance.BorderColor = System.Drawing.Color.Honeydew
        Me.btnReportes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.btnReportes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnReportes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReportes.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReportes.ForeColor = System.Drawing.Color.Black
        Me.btnReportes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReportes.Location = New System.Drawing.Point(0, 309)
        Me.btnReportes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnReportes.Name = "btnReportes"
        Me.btnReportes.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnReportes.Size = New System.Drawing.Size(292, 37)
        Me.btnReportes.TabIndex = 86
        Me.btnReportes.Text = "Reportes"
        Me.btnReportes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReportes.UseVisualStyleBackColor = False
        '
        'panelComisionesSubMenu
        '
        Me.panelComisionesSubMenu.AutoScroll = True
        Me.panelComisionesSubMenu.AutoScrollMargin = New System.Drawing.Size(0, 450)
        Me.panelComisionesSubMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelComisionesSubMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelComisionesSubMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelComisionesSubMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelComisionesSubMenu.Location = New System.Drawing.Point(0, 302)
        Me.panelComisionesSubMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelComisionesSubMenu.Name = "panelComisionesSubMenu"
        Me.panelComisionesSubMenu.Size = New System.Drawing.Size(292, 7)
        Me.panelComisionesSubMenu.TabIndex = 85
        '
        'btnComisiones
        '
        Me.btnComisiones.BackColor = System.Drawing.Color.Transparent
        Me.btnComisiones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnComisiones.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnComisiones.FlatAppearance.BorderColor = System.Drawing.Color.Honeydew
        Me.btnComisiones.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.btnComisiones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnComisiones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComisiones.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnComisiones.ForeColor = System.Drawing.Color.Black
        Me.btnComisiones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComisiones.Location = New System.Drawing.Point(0, 265)
        Me.btnComisiones.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnComisiones.Name = "btnComisiones"
        Me.btnComisiones.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnComisiones.Size = New System.Drawing.Size(292, 37)
        Me.btnComisiones.TabIndex = 84
        Me.btnComisiones.Text = "Comisiones"
        Me.btnComisiones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnComisiones.UseVisualStyleBackColor = False
        '
        'Panel_Incidencias
        '
        Me.Panel_Incidencias.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel_Incidencias.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Incidencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Incidencias.Location = New System.Drawing.Point(0, 265)
        Me.Panel_Incidencias.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel_Incidencias.Name = "Panel_Incidencias"
        Me.Panel_Incidencias.Size = New System.Drawing.Size(292, 456)
        Me.Panel_Incidencias.TabIndex = 83
        Me.Panel_Incidencias.Visible = False
        '
        'panelOperacionesSubMenu
        '
        Me.panelOperacionesSubMenu.AutoScroll = True
        Me.panelOperacionesSubMenu.AutoScrollMargin = New System.Drawing.Size(0, 450)
        Me.panelOperacionesSubMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelOperacionesSubMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelOperacionesSubMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelOperacionesSubMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelOperacionesSubMenu.Location = New System.Drawing.Point(0, 258)
        Me.panelOperacionesSubMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelOperacionesSubMenu.Name = "panelOperacionesSubMenu"
        Me.panelOperacionesSubMenu.Size = New System.Drawing.Size(292, 7)
        Me.panelOperacionesSubMenu.TabIndex = 78
        '
        'btnOperaciones
        '
        Me.btnOperaciones.BackColor = System.Drawing.Color.Transparent
        Me.btnOperaciones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOperaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnOperaciones.FlatAppearance.BorderColor = System.Drawing.Color.Honeydew
        Me.btnOperaciones.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.btnOperaciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnOperaciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOperaciones.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOperaciones.ForeColor = System.Drawing.Color.Black
        Me.btnOperaciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOperaciones.Location = New System.Drawing.Point(0, 221)
        Me.btnOperaciones.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOperaciones.Name = "btnOperaciones"
        Me.btnOperaciones.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnOperaciones.Size = New System.Drawing.Size(292, 37)
        Me.btnOperaciones.TabIndex = 77
        Me.btnOperaciones.Text = "Operaciones"
        Me.btnOperaciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOperaciones.UseVisualStyleBackColor = False
        '
        'panelGeneralSubMenu
        '
        Me.panelGeneralSubMenu.AutoScroll = True
        Me.panelGeneralSubMenu.AutoScrollMargin = New System.Drawing.Size(0, 450)
        Me.panelGeneralSubMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelGeneralSubMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panelGeneralSubMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelGeneralSubMenu.Location = New System.Drawing.Point(0, 214)
        Me.panelGeneralSubMenu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panelGeneralSubMenu.Name = "panelGeneralSubMenu"
        Me.panelGeneralSubMenu.Size = New System.Drawing.Size(292, 7)
        Me.panelGeneralSubMenu.TabIndex = 76
        '
        'btnGeneral
        '
        Me.btnGeneral.BackColor = System.Drawing.Color.Transparent
        Me.btnGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGeneral.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnGeneral.FlatAppearance.BorderColor = System.Drawing.Color.Honeydew
        Me.btnGeneral.FlatAppearance.BorderSize = 0
        Me.btnGeneral.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.btnGeneral.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneral.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneral.ForeColor = System.Drawing.Color.Black
        Me.btnGeneral.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGeneral.Location = New System.Drawing.Point(0, 177)
        Me.btnGeneral.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnGeneral.Size = New System.Drawing.Size(292, 37)
        Me.btnGeneral.TabIndex = 75
        Me.btnGeneral.Text = "General"
        Me.btnGeneral.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGeneral.UseVisualStyleBackColor = False
        '
        'CboEmpresas
        '
        Me.CboEmpresas.Dock = System.Windows.Forms.DockStyle.Top
        Me.CboEmpresas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboEmpresas.FormattingEnabled = True
        Me.CboEmpresas.Location = New System.Drawing.Point(0, 153)
        Me.CboEmpresas.Margin = New System.Windows.Forms.Padding(4)
        Me.CboEmpresas.Name = "CboEmpresas"
        Me.CboEmpresas.Size = New System.Drawing.Size(292, 24)
        Me.CboEmpresas.TabIndex = 74
        '
        'btnModulo
        '
        Me.btnModulo.BackColor = System.Drawing.Color.Black
        Me.btnModulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnModulo.FlatAppearance.BorderColor = System.Drawing.Color.Honeydew
        Me.btnModulo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.SteelBlue
        Me.btnModulo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnModulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModulo.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModulo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnModulo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnModulo.Location = New System.Drawing.Point(0, 123)
        Me.btnModulo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnModulo.Name = "btnModulo"
        Me.btnModulo.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.btnModulo.Size = New System.Drawing.Size(292, 30)
        Me.btnModulo.TabIndex = 47
        Me.btnModulo.Text = "Modulo"
        Me.btnModulo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnModulo.UseVisualStyleBackColor = False
        '
        'PanelLogo
        '
        Me.PanelLogo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelLogo.BackColor = System.Drawing.Color.White
        Me.PanelLogo.Controls.Add(Me.PicLogo)
        Me.PanelLogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLogo.Location = New System.Drawing.Point(0, 0)
        Me.PanelLogo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(292, 123)
        Me.PanelLogo.TabIndex = 46
        '
        'PicLogo
        '
        Me.PicLogo.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo.Image = CType(resources.GetObject("PicLogo.Image"), System.Drawing.Image)
        Me.PicLogo.Location = New System.Drawing.Point(61, 0)
        Me.PicLogo.Margin = New System.Windows.Forms.Padding(4)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(168, 123)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 0
        Me.PicLogo.TabStop = False
        '
        'lblTituloPantalla
        '
        Me.lblTituloPantalla.AutoSize = True
        Me.lblTituloPantalla.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.lblTituloPantalla.ForeColor = System.Drawing.Color.Navy
        Me.lblTituloPantalla.Location = New System.Drawing.Point(711, 7)
        Me.lblTituloPantalla.Name = "lblTituloPantalla"
        Me.lblTituloPantalla.Size = New System.Drawing.Size(58, 21)
        Me.lblTituloPantalla.TabIndex = 0
        Me.lblTituloPantalla.Text = "Label1"
        '
        'PanelBarraTitulo
        '
        Me.PanelBarraTitulo.BackColor = System.Drawing.Color.Black
        Me.PanelBarraTitulo.Controls.Add(Me.btnInc)
        Me.PanelBarraTitulo.Controls.Add(Me.btnSincArcSAT)
        Me.PanelBarraTitulo.Controls.Add(Me.BtnSincReportes)
        Me.PanelBarraTitulo.Controls.Add(Me.btnMinimizar)
        Me.PanelBarraTitulo.Controls.Add(Me.btnMaximizar)
        Me.PanelBarraTitulo.Controls.Add(Me.btnCerrar)
        Me.PanelBarraTitulo.Controls.Add(Me.lblTituloPantalla)
        Me.PanelBarraTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBarraTitulo.Location = New System.Drawing.Point(0, 0)
        Me.PanelBarraTitulo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelBarraTitulo.Name = "PanelBarraTitulo"
        Me.PanelBarraTitulo.Size = New System.Drawing.Size(1460, 37)
        Me.PanelBarraTitulo.TabIndex = 49
        '
        'btnInc
        '
        Me.btnInc.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnInc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInc.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnInc.FlatAppearance.BorderSize = 0
        Me.btnInc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnInc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInc.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInc.ForeColor = System.Drawing.Color.White
        Me.btnInc.Location = New System.Drawing.Point(941, 0)
        Me.btnInc.Margin = New System.Windows.Forms.Padding(4)
        Me.btnInc.Name = "btnInc"
        Me.btnInc.Size = New System.Drawing.Size(128, 37)
        Me.btnInc.TabIndex = 28
        Me.btnInc.Text = "* Incidencia"
        Me.btnInc.UseVisualStyleBackColor = False
        '
        'btnSincArcSAT
        '
        Me.btnSincArcSAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSincArcSAT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSincArcSAT.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSincArcSAT.FlatAppearance.BorderSize = 0
        Me.btnSincArcSAT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.btnSincArcSAT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSincArcSAT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSincArcSAT.ForeColor = System.Drawing.Color.White
        Me.btnSincArcSAT.Location = New System.Drawing.Point(1069, 0)
        Me.btnSincArcSAT.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSincArcSAT.Name = "btnSincArcSAT"
        Me.btnSincArcSAT.Size = New System.Drawing.Size(128, 37)
        Me.btnSincArcSAT.TabIndex = 27
        Me.btnSincArcSAT.Text = "* SAT"
        Me.btnSincArcSAT.UseVisualStyleBackColor = False
        '
        'BtnSincReportes
        '
        Me.BtnSincReportes.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnSincReportes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSincReportes.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSincReportes.FlatAppearance.BorderSize = 0
        Me.BtnSincReportes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gainsboro
        Me.BtnSincReportes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSincReportes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSincReportes.ForeColor = System.Drawing.Color.White
        Me.BtnSincReportes.Location = New System.Drawing.Point(1197, 0)
        Me.BtnSincReportes.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSincReportes.Name = "BtnSincReportes"
        Me.BtnSincReportes.Size = New System.Drawing.Size(128, 37)
        Me.BtnSincReportes.TabIndex = 25
        Me.BtnSincReportes.Text = "*Reportes"
        Me.BtnSincReportes.UseVisualStyleBackColor = False
        '
        'btnMinimizar
        '
        Me.btnMinimizar.BackColor = System.Drawing.Color.Black
        Me.btnMinimizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMinimizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMinimizar.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMinimizar.FlatAppearance.BorderSize = 0
        Me.btnMinimizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnMinimizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimizar.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimizar.ForeColor = System.Drawing.Color.White
        Me.btnMinimizar.Location = New System.Drawing.Point(1325, 0)
        Me.btnMinimizar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMinimizar.Name = "btnMinimizar"
        Me.btnMinimizar.Size = New System.Drawing.Size(45, 37)
        Me.btnMinimizar.TabIndex = 22
        Me.btnMinimizar.UseVisualStyleBackColor = False
        '
        'btnMaximizar
        '
        Me.btnMaximizar.BackColor = System.Drawing.Color.Black
        Me.btnMaximizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMaximizar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMaximizar.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMaximizar.FlatAppearance.BorderSize = 0
        Me.btnMaximizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.btnMaximizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMaximizar.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMaximizar.ForeColor = System.Drawing.Color.White
        Me.btnMaximizar.Location = New System.Drawing.Point(1370, 0)
        Me.btnMaximizar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMaximizar.Name = "btnMaximizar"
        Me.btnMaximizar.Size = New System.Drawing.Size(45, 37)
        Me.btnMaximizar.TabIndex = 21
        Me.btnMaximizar.UseVisualStyleBackColor = False
        '
        'btnCerrar
        '
        Me.btnCerrar.BackColor = System.Drawing.Color.Black
        Me.btnCerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCerrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCerrar.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCerrar.FlatAppearance.BorderSize = 0
        Me.btnCerrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.btnCerrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCerrar.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.ForeColor = System.Drawing.Color.White
        Me.btnCerrar.Location = New System.Drawing.Point(1415, 0)
        Me.btnCerrar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(45, 37)
        Me.btnCerrar.TabIndex = 19
        Me.btnCerrar.UseVisualStyleBackColor = False
        '
        'lblModulo
        '
        Me.lblModulo.AutoSize = True
        Me.lblModulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblModulo.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblModulo.ForeColor = System.Drawing.Color.White
        Me.lblModulo.Location = New System.Drawing.Point(1000, 5)
        Me.lblModulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.Size = New System.Drawing.Size(0, 23)
        Me.lblModulo.TabIndex = 47
        Me.lblModulo.Visible = False
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.StatusStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblUsuario, Me.lblEmpresaAplicacion, Me.lblTituloAplicacion, Me.lblCopyrigth, Me.lblVersionApp})
        Me.StatusStrip.Location = New System.Drawing.Point(292, 736)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(3, 0, 19, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(1168, 22)
        Me.StatusStrip.TabIndex = 52
        Me.StatusStrip.Text = "StatusStrip1"
        '
        'lblUsuario
        '
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(72, 25)
        Me.lblUsuario.Text = "Usuario"
        '
        'lblCopyrigth
        '
        Me.lblCopyrigth.Name = "lblCopyrigth"
        Me.lblCopyrigth.Size = New System.Drawing.Size(96, 25)
        Me.lblCopyrigth.Text = "CopyRigth"
        '
        'lblTituloAplicacion
        '
        Me.lblTituloAplicacion.Name = "lblTituloAplicacion"
        Me.lblTituloAplicacion.Size = New System.Drawing.Size(137, 25)
        Me.lblTituloAplicacion.Text = "TituloAplicacion"
        '
        'lblVersionApp
        '
        Me.lblVersionApp.Name = "lblVersionApp"
        Me.lblVersionApp.Size = New System.Drawing.Size(70, 25)
        Me.lblVersionApp.Text = "Version"
        '
        'lblEmpresaAplicacion
        '
        Me.lblEmpresaAplicacion.Name = "lblEmpresaAplicacion"
        Me.lblEmpresaAplicacion.Size = New System.Drawing.Size(80, 25)
        Me.lblEmpresaAplicacion.Text = "Empresa"
        '
        'ilMdi
        '
        Me.ilMdi.ImageStream = CType(resources.GetObject("ilMdi.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilMdi.TransparentColor = System.Drawing.Color.Transparent
        Me.ilMdi.Images.SetKeyName(0, "close.png")
        Me.ilMdi.Images.SetKeyName(1, "max.png")
        Me.ilMdi.Images.SetKeyName(2, "min.png")
        Me.ilMdi.Images.SetKeyName(3, "Cerrar")
        '
        'ilMenu
        '
        Me.ilMenu.ImageStream = CType(resources.GetObject("ilMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ilMenu.Images.SetKeyName(0, "general.png")
        Me.ilMenu.Images.SetKeyName(1, "operaciones.png")
        Me.ilMenu.Images.SetKeyName(2, "reportes.png")
        Me.ilMenu.Images.SetKeyName(3, "comisiones.png")
        '
        'iMdiIcon
        '
        Me.iMdiIcon.ImageStream = CType(resources.GetObject("iMdiIcon.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iMdiIcon.TransparentColor = System.Drawing.Color.Transparent
        Me.iMdiIcon.Images.SetKeyName(0, "eNetClientes.ico")
        Me.iMdiIcon.Images.SetKeyName(1, "eNetCompras.ico")
        Me.iMdiIcon.Images.SetKeyName(2, "eNetContabilidad.ico")
        Me.iMdiIcon.Images.SetKeyName(3, "misaNix.ico")
        Me.iMdiIcon.Images.SetKeyName(4, "eNetVentas.ico")
        '
        'TabControlX
        '
        Me.TabControlX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlX.Location = New System.Drawing.Point(292, 37)
        Me.TabControlX.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControlX.Name = "TabControlX"
        Me.TabControlX.SelectedIndex = 0
        Me.TabControlX.Size = New System.Drawing.Size(1168, 699)
        Me.TabControlX.TabIndex = 61
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Cerrar")
        '
        'MdiPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1460, 758)
        Me.Controls.Add(Me.TabControlX)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.panelSideMenu)
        Me.Controls.Add(Me.PanelBarraTitulo)
        Me.Controls.Add(Me.lblModulo)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MdiPrincipal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panelSideMenu.ResumeLayout(False)
        Me.PanelLogo.ResumeLayout(False)
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBarraTitulo.ResumeLayout(False)
        Me.PanelBarraTitulo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend WithEvents ClientArea As Guifreaks.NavigationBar.NaviBandClientArea
    Friend WithEvents PicLogo As PictureBox
    Private WithEvents panelSideMenu As Panel
    Private WithEvents btnModulo As Button
    Private WithEvents PanelLogo As Panel
    Private WithEvents btnMinimizar As Button
    Private WithEvents btnMaximizar As Button
    Private WithEvents btnCerrar As Button
    Friend WithEvents lblTituloPantalla As Label
    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents lblModulo As Label
    Private WithEvents panelOperacionesSubMenu As Panel
    Private WithEvents btnOperaciones As Button
    Private WithEvents panelGeneralSubMenu As Panel
    Private WithEvents btnGeneral As Button
    Friend WithEvents CboEmpresas As ComboBox
    Friend WithEvents StatusStrip As StatusStrip
    Friend WithEvents lblUsuario As ToolStripStatusLabel
    Friend WithEvents lblCopyrigth As ToolStripStatusLabel
    Friend WithEvents lblTituloAplicacion As ToolStripStatusLabel
    Friend WithEvents lblVersionApp As ToolStripStatusLabel
    Friend WithEvents lblEmpresaAplicacion As ToolStripStatusLabel
    Friend WithEvents ilMdi As ImageList
    Friend WithEvents ilMenu As ImageList
    Friend WithEvents iMdiIcon As ImageList
    Private WithEvents BtnSincReportes As Button
    Private WithEvents btnSincArcSAT As Button
    Friend WithEvents TabControlX As TabControl
    Friend WithEvents ImageList As ImageList
    Friend WithEvents Panel_Incidencias As Panel
    Private WithEvents btnInc As Button
    Private WithEvents panelReportesSubMenu As Panel
    Private WithEvents btnReportes As Button
    Private WithEvents panelComisionesSubMenu As Panel
    Private WithEvents btnComisiones As Button
End Class
