<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProrrateoConfig
    Inherits System.Windows.Forms.Form

    'Descripción: Libera los recursos usados por el formulario.
    'La plantilla de Windows Form también usa este método, no lo elimines
    <System.Diagnostics.DebuggerNonUserCode()>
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.LblSubtitulo = New System.Windows.Forms.Label()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.TabEsquemas = New System.Windows.Forms.TabPage()
        Me.TabEmpleados = New System.Windows.Forms.TabPage()
        Me.TabCuentas = New System.Windows.Forms.TabPage()
        Me.PanelLista = New System.Windows.Forms.Panel()
        Me.GridEsquemas = New System.Windows.Forms.DataGridView()
        Me.LblLista = New System.Windows.Forms.Label()
        Me.PanelNuevo = New System.Windows.Forms.Panel()
        Me.CmdNuevoEsquema = New System.Windows.Forms.Button()
        Me.SepLista = New System.Windows.Forms.Panel()
        Me.PanelDetalle = New System.Windows.Forms.Panel()
        Me.GridDetEsq = New System.Windows.Forms.DataGridView()
        Me.PanelPropuesta = New System.Windows.Forms.Panel()
        Me.LblProponer = New System.Windows.Forms.Label()
        Me.CboFuente = New System.Windows.Forms.ComboBox()
        Me.LblDe = New System.Windows.Forms.Label()
        Me.CboMesProp = New System.Windows.Forms.ComboBox()
        Me.TxtEjercicioProp = New System.Windows.Forms.TextBox()
        Me.CmdProponer = New System.Windows.Forms.Button()
        Me.ChkMostrarCeros = New System.Windows.Forms.CheckBox()
        Me.PanelTituloEsq = New System.Windows.Forms.Panel()
        Me.LblVacio = New System.Windows.Forms.Label()
        Me.LblEsqNombre = New System.Windows.Forms.Label()
        Me.LblEsqMeta = New System.Windows.Forms.Label()
        Me.PanelPublicar = New System.Windows.Forms.Panel()
        Me.LblBalanza = New System.Windows.Forms.Label()
        Me.LblBalanzaNota = New System.Windows.Forms.Label()
        Me.LblMotivo = New System.Windows.Forms.Label()
        Me.TxtMotivo = New System.Windows.Forms.TextBox()
        Me.CmdPublicar = New System.Windows.Forms.Button()
        Me.PanelEmpTop = New System.Windows.Forms.Panel()
        Me.LblBuscarEmp = New System.Windows.Forms.Label()
        Me.TxtBuscarEmp = New System.Windows.Forms.TextBox()
        Me.CboFiltroEsquema = New System.Windows.Forms.ComboBox()
        Me.CmdAgregarEmpleado = New System.Windows.Forms.Button()
        Me.CmdGuardarEmpleados = New System.Windows.Forms.Button()
        Me.LblAyudaEmp = New System.Windows.Forms.Label()
        Me.GridEmpleados = New System.Windows.Forms.DataGridView()
        Me.PanelFicha = New System.Windows.Forms.Panel()
        Me.LblFichaNombre = New System.Windows.Forms.Label()
        Me.LblFichaBase = New System.Windows.Forms.Label()
        Me.LblFichaResto = New System.Windows.Forms.Label()
        Me.GridFicha = New System.Windows.Forms.DataGridView()
        Me.CmdTomarDelEsquema = New System.Windows.Forms.Button()
        Me.SepFicha = New System.Windows.Forms.Panel()
        Me.PanelCtaTop = New System.Windows.Forms.Panel()
        Me.LblBuscarCta = New System.Windows.Forms.Label()
        Me.TxtBuscarCta = New System.Windows.Forms.TextBox()
        Me.TxtCuentaNueva = New System.Windows.Forms.TextBox()
        Me.CmdAltaCuenta = New System.Windows.Forms.Button()
        Me.CmdGuardarCuentas = New System.Windows.Forms.Button()
        Me.LblAyudaCta = New System.Windows.Forms.Label()
        Me.GridCuentas = New System.Windows.Forms.DataGridView()
        Me.PanelPie = New System.Windows.Forms.Panel()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.PanelHeader.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.TabEsquemas.SuspendLayout()
        Me.TabEmpleados.SuspendLayout()
        Me.TabCuentas.SuspendLayout()
        Me.PanelLista.SuspendLayout()
        Me.PanelNuevo.SuspendLayout()
        Me.PanelDetalle.SuspendLayout()
        Me.PanelPropuesta.SuspendLayout()
        Me.PanelTituloEsq.SuspendLayout()
        Me.PanelPublicar.SuspendLayout()
        Me.PanelEmpTop.SuspendLayout()
        Me.PanelFicha.SuspendLayout()
        Me.PanelCtaTop.SuspendLayout()
        Me.PanelPie.SuspendLayout()
        CType(Me.GridEsquemas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDetEsq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEmpleados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridFicha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCuentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.PanelHeader.Controls.Add(Me.LblSubtitulo)
        Me.PanelHeader.Controls.Add(Me.LblTitulo)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(1300, 62)
        Me.PanelHeader.TabIndex = 0
        '
        'LblTitulo
        '
        Me.LblTitulo.AutoSize = True
        Me.LblTitulo.Font = New System.Drawing.Font("Segoe UI Semilight", 16.0!)
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(22, 11)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(300, 30)
        Me.LblTitulo.TabIndex = 0
        Me.LblTitulo.Text = "Prorrateo de nomina"
        '
        'LblSubtitulo
        '
        Me.LblSubtitulo.AutoSize = True
        Me.LblSubtitulo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblSubtitulo.ForeColor = System.Drawing.Color.FromArgb(160, 190, 210)
        Me.LblSubtitulo.Location = New System.Drawing.Point(24, 42)
        Me.LblSubtitulo.Name = "LblSubtitulo"
        Me.LblSubtitulo.Size = New System.Drawing.Size(0, 15)
        Me.LblSubtitulo.TabIndex = 1
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabEsquemas)
        Me.Tabs.Controls.Add(Me.TabEmpleados)
        Me.Tabs.Controls.Add(Me.TabCuentas)
        Me.Tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tabs.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Tabs.ItemSize = New System.Drawing.Size(150, 30)
        Me.Tabs.Location = New System.Drawing.Point(0, 62)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.Padding = New System.Drawing.Point(16, 6)
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(1300, 636)
        Me.Tabs.TabIndex = 1
        '
        'TabEsquemas
        '
        Me.TabEsquemas.BackColor = System.Drawing.Color.White
        Me.TabEsquemas.Controls.Add(Me.PanelDetalle)
        Me.TabEsquemas.Controls.Add(Me.SepLista)
        Me.TabEsquemas.Controls.Add(Me.PanelLista)
        Me.TabEsquemas.Controls.Add(Me.PanelPublicar)
        Me.TabEsquemas.Location = New System.Drawing.Point(4, 34)
        Me.TabEsquemas.Name = "TabEsquemas"
        Me.TabEsquemas.Size = New System.Drawing.Size(1292, 598)
        Me.TabEsquemas.TabIndex = 0
        Me.TabEsquemas.Text = "Esquemas de reparto"
        '
        'TabEmpleados
        '
        Me.TabEmpleados.BackColor = System.Drawing.Color.White
        Me.TabEmpleados.Controls.Add(Me.GridEmpleados)
        Me.TabEmpleados.Controls.Add(Me.SepFicha)
        Me.TabEmpleados.Controls.Add(Me.PanelFicha)
        Me.TabEmpleados.Controls.Add(Me.PanelEmpTop)
        Me.TabEmpleados.Location = New System.Drawing.Point(4, 34)
        Me.TabEmpleados.Name = "TabEmpleados"
        Me.TabEmpleados.Size = New System.Drawing.Size(1292, 598)
        Me.TabEmpleados.TabIndex = 1
        Me.TabEmpleados.Text = "Empleados"
        '
        'TabCuentas
        '
        Me.TabCuentas.BackColor = System.Drawing.Color.White
        Me.TabCuentas.Controls.Add(Me.GridCuentas)
        Me.TabCuentas.Controls.Add(Me.PanelCtaTop)
        Me.TabCuentas.Location = New System.Drawing.Point(4, 34)
        Me.TabCuentas.Name = "TabCuentas"
        Me.TabCuentas.Size = New System.Drawing.Size(1292, 598)
        Me.TabCuentas.TabIndex = 2
        Me.TabCuentas.Text = "Cuentas de gasto"
        '
        'PanelLista
        '
        Me.PanelLista.BackColor = System.Drawing.Color.FromArgb(245, 247, 249)
        Me.PanelLista.Controls.Add(Me.GridEsquemas)
        Me.PanelLista.Controls.Add(Me.PanelNuevo)
        Me.PanelLista.Controls.Add(Me.LblLista)
        Me.PanelLista.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLista.Location = New System.Drawing.Point(0, 0)
        Me.PanelLista.Name = "PanelLista"
        Me.PanelLista.Size = New System.Drawing.Size(310, 518)
        Me.PanelLista.TabIndex = 0
        '
        'LblLista
        '
        Me.LblLista.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblLista.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.LblLista.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.LblLista.Location = New System.Drawing.Point(0, 0)
        Me.LblLista.Name = "LblLista"
        Me.LblLista.Padding = New System.Windows.Forms.Padding(16, 0, 0, 0)
        Me.LblLista.Size = New System.Drawing.Size(310, 38)
        Me.LblLista.TabIndex = 0
        Me.LblLista.Text = "Esquemas vigentes"
        Me.LblLista.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridEsquemas
        '
        Me.GridEsquemas.AllowUserToAddRows = False
        Me.GridEsquemas.AllowUserToDeleteRows = False
        Me.GridEsquemas.AllowUserToResizeRows = False
        Me.GridEsquemas.AutoGenerateColumns = False
        Me.GridEsquemas.BackgroundColor = System.Drawing.Color.FromArgb(245, 247, 249)
        Me.GridEsquemas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridEsquemas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GridEsquemas.ColumnHeadersVisible = False
        Me.GridEsquemas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEsquemas.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridEsquemas.Location = New System.Drawing.Point(0, 38)
        Me.GridEsquemas.MultiSelect = False
        Me.GridEsquemas.Name = "GridEsquemas"
        Me.GridEsquemas.ReadOnly = True
        Me.GridEsquemas.RowHeadersVisible = False
        Me.GridEsquemas.RowTemplate.Height = 46
        Me.GridEsquemas.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridEsquemas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridEsquemas.Size = New System.Drawing.Size(310, 428)
        Me.GridEsquemas.TabIndex = 1
        '
        'PanelNuevo
        '
        Me.PanelNuevo.Controls.Add(Me.CmdNuevoEsquema)
        Me.PanelNuevo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelNuevo.Location = New System.Drawing.Point(0, 466)
        Me.PanelNuevo.Name = "PanelNuevo"
        Me.PanelNuevo.Size = New System.Drawing.Size(310, 52)
        Me.PanelNuevo.TabIndex = 2
        '
        'CmdNuevoEsquema
        '
        Me.CmdNuevoEsquema.BackColor = System.Drawing.Color.White
        Me.CmdNuevoEsquema.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdNuevoEsquema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdNuevoEsquema.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdNuevoEsquema.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdNuevoEsquema.Location = New System.Drawing.Point(16, 8)
        Me.CmdNuevoEsquema.Name = "CmdNuevoEsquema"
        Me.CmdNuevoEsquema.Size = New System.Drawing.Size(278, 32)
        Me.CmdNuevoEsquema.TabIndex = 0
        Me.CmdNuevoEsquema.Text = "Crear un esquema"
        Me.CmdNuevoEsquema.UseVisualStyleBackColor = False
        '
        'SepLista
        '
        Me.SepLista.BackColor = System.Drawing.Color.FromArgb(216, 224, 230)
        Me.SepLista.Dock = System.Windows.Forms.DockStyle.Left
        Me.SepLista.Location = New System.Drawing.Point(310, 0)
        Me.SepLista.Name = "SepLista"
        Me.SepLista.Size = New System.Drawing.Size(1, 518)
        Me.SepLista.TabIndex = 1
        '
        'PanelDetalle
        '
        Me.PanelDetalle.BackColor = System.Drawing.Color.White
        Me.PanelDetalle.Controls.Add(Me.LblVacio)
        Me.PanelDetalle.Controls.Add(Me.GridDetEsq)
        Me.PanelDetalle.Controls.Add(Me.ChkMostrarCeros)
        Me.PanelDetalle.Controls.Add(Me.PanelPropuesta)
        Me.PanelDetalle.Controls.Add(Me.PanelTituloEsq)
        Me.PanelDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetalle.Location = New System.Drawing.Point(311, 0)
        Me.PanelDetalle.Name = "PanelDetalle"
        Me.PanelDetalle.Size = New System.Drawing.Size(981, 518)
        Me.PanelDetalle.TabIndex = 2
        '
        'LblVacio
        '
        Me.LblVacio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblVacio.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.LblVacio.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblVacio.Location = New System.Drawing.Point(0, 116)
        Me.LblVacio.Name = "LblVacio"
        Me.LblVacio.Size = New System.Drawing.Size(981, 374)
        Me.LblVacio.TabIndex = 4
        Me.LblVacio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblVacio.Visible = False
        '
        'PanelTituloEsq
        '
        Me.PanelTituloEsq.Controls.Add(Me.LblEsqMeta)
        Me.PanelTituloEsq.Controls.Add(Me.LblEsqNombre)
        Me.PanelTituloEsq.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTituloEsq.Location = New System.Drawing.Point(0, 0)
        Me.PanelTituloEsq.Name = "PanelTituloEsq"
        Me.PanelTituloEsq.Size = New System.Drawing.Size(981, 64)
        Me.PanelTituloEsq.TabIndex = 0
        '
        'LblEsqNombre
        '
        Me.LblEsqNombre.AutoSize = True
        Me.LblEsqNombre.Font = New System.Drawing.Font("Segoe UI Semibold", 14.0!)
        Me.LblEsqNombre.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.LblEsqNombre.Location = New System.Drawing.Point(24, 14)
        Me.LblEsqNombre.Name = "LblEsqNombre"
        Me.LblEsqNombre.Size = New System.Drawing.Size(0, 25)
        Me.LblEsqNombre.TabIndex = 0
        '
        'LblEsqMeta
        '
        Me.LblEsqMeta.AutoSize = True
        Me.LblEsqMeta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblEsqMeta.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblEsqMeta.Location = New System.Drawing.Point(26, 42)
        Me.LblEsqMeta.Name = "LblEsqMeta"
        Me.LblEsqMeta.Size = New System.Drawing.Size(0, 15)
        Me.LblEsqMeta.TabIndex = 1
        '
        'PanelPropuesta
        '
        Me.PanelPropuesta.BackColor = System.Drawing.Color.FromArgb(248, 250, 251)
        Me.PanelPropuesta.Controls.Add(Me.CmdProponer)
        Me.PanelPropuesta.Controls.Add(Me.TxtEjercicioProp)
        Me.PanelPropuesta.Controls.Add(Me.CboMesProp)
        Me.PanelPropuesta.Controls.Add(Me.LblDe)
        Me.PanelPropuesta.Controls.Add(Me.CboFuente)
        Me.PanelPropuesta.Controls.Add(Me.LblProponer)
        Me.PanelPropuesta.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelPropuesta.Location = New System.Drawing.Point(0, 64)
        Me.PanelPropuesta.Name = "PanelPropuesta"
        Me.PanelPropuesta.Size = New System.Drawing.Size(981, 52)
        Me.PanelPropuesta.TabIndex = 1
        '
        'LblProponer
        '
        Me.LblProponer.AutoSize = True
        Me.LblProponer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblProponer.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblProponer.Location = New System.Drawing.Point(24, 17)
        Me.LblProponer.Name = "LblProponer"
        Me.LblProponer.Size = New System.Drawing.Size(105, 15)
        Me.LblProponer.TabIndex = 0
        Me.LblProponer.Text = "Calcular el reparto con"
        '
        'CboFuente
        '
        Me.CboFuente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFuente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboFuente.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboFuente.Location = New System.Drawing.Point(160, 13)
        Me.CboFuente.Name = "CboFuente"
        Me.CboFuente.Size = New System.Drawing.Size(175, 23)
        Me.CboFuente.TabIndex = 1
        '
        'LblDe
        '
        Me.LblDe.AutoSize = True
        Me.LblDe.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblDe.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblDe.Location = New System.Drawing.Point(345, 17)
        Me.LblDe.Name = "LblDe"
        Me.LblDe.Size = New System.Drawing.Size(20, 15)
        Me.LblDe.TabIndex = 2
        Me.LblDe.Text = "de"
        '
        'CboMesProp
        '
        Me.CboMesProp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMesProp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboMesProp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboMesProp.Location = New System.Drawing.Point(371, 13)
        Me.CboMesProp.Name = "CboMesProp"
        Me.CboMesProp.Size = New System.Drawing.Size(130, 23)
        Me.CboMesProp.TabIndex = 3
        '
        'TxtEjercicioProp
        '
        Me.TxtEjercicioProp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEjercicioProp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtEjercicioProp.Location = New System.Drawing.Point(507, 13)
        Me.TxtEjercicioProp.MaxLength = 4
        Me.TxtEjercicioProp.Name = "TxtEjercicioProp"
        Me.TxtEjercicioProp.Size = New System.Drawing.Size(60, 23)
        Me.TxtEjercicioProp.TabIndex = 4
        '
        'CmdProponer
        '
        Me.CmdProponer.BackColor = System.Drawing.Color.White
        Me.CmdProponer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdProponer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdProponer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdProponer.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdProponer.Location = New System.Drawing.Point(583, 12)
        Me.CmdProponer.Name = "CmdProponer"
        Me.CmdProponer.Size = New System.Drawing.Size(150, 26)
        Me.CmdProponer.TabIndex = 5
        Me.CmdProponer.Text = "Calcular propuesta"
        Me.CmdProponer.UseVisualStyleBackColor = False
        '
        'ChkMostrarCeros
        '
        Me.ChkMostrarCeros.AutoSize = True
        Me.ChkMostrarCeros.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ChkMostrarCeros.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ChkMostrarCeros.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.ChkMostrarCeros.Location = New System.Drawing.Point(0, 490)
        Me.ChkMostrarCeros.Name = "ChkMostrarCeros"
        Me.ChkMostrarCeros.Padding = New System.Windows.Forms.Padding(24, 6, 0, 6)
        Me.ChkMostrarCeros.Size = New System.Drawing.Size(981, 28)
        Me.ChkMostrarCeros.TabIndex = 3
        Me.ChkMostrarCeros.Text = "Mostrar las sucursales sin porcentaje"
        Me.ChkMostrarCeros.UseVisualStyleBackColor = True
        '
        'GridDetEsq
        '
        Me.GridDetEsq.AllowUserToAddRows = False
        Me.GridDetEsq.AllowUserToDeleteRows = False
        Me.GridDetEsq.AllowUserToResizeRows = False
        Me.GridDetEsq.AutoGenerateColumns = False
        Me.GridDetEsq.BackgroundColor = System.Drawing.Color.White
        Me.GridDetEsq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridDetEsq.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.GridDetEsq.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GridDetEsq.ColumnHeadersHeight = 34
        Me.GridDetEsq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridDetEsq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDetEsq.EnableHeadersVisualStyles = False
        Me.GridDetEsq.Location = New System.Drawing.Point(0, 116)
        Me.GridDetEsq.MultiSelect = False
        Me.GridDetEsq.Name = "GridDetEsq"
        Me.GridDetEsq.RowHeadersVisible = False
        Me.GridDetEsq.RowTemplate.Height = 30
        Me.GridDetEsq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridDetEsq.Size = New System.Drawing.Size(981, 374)
        Me.GridDetEsq.TabIndex = 2
        '
        'PanelPublicar
        '
        Me.PanelPublicar.BackColor = System.Drawing.Color.FromArgb(245, 247, 249)
        Me.PanelPublicar.Controls.Add(Me.CmdPublicar)
        Me.PanelPublicar.Controls.Add(Me.TxtMotivo)
        Me.PanelPublicar.Controls.Add(Me.LblMotivo)
        Me.PanelPublicar.Controls.Add(Me.LblBalanzaNota)
        Me.PanelPublicar.Controls.Add(Me.LblBalanza)
        Me.PanelPublicar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPublicar.Location = New System.Drawing.Point(0, 518)
        Me.PanelPublicar.Name = "PanelPublicar"
        Me.PanelPublicar.Size = New System.Drawing.Size(1292, 80)
        Me.PanelPublicar.TabIndex = 3
        '
        'LblBalanza
        '
        Me.LblBalanza.AutoSize = True
        Me.LblBalanza.Font = New System.Drawing.Font("Consolas", 19.0!)
        Me.LblBalanza.Location = New System.Drawing.Point(24, 16)
        Me.LblBalanza.Name = "LblBalanza"
        Me.LblBalanza.Size = New System.Drawing.Size(0, 31)
        Me.LblBalanza.TabIndex = 0
        Me.LblBalanza.Text = "0.0000"
        '
        'LblBalanzaNota
        '
        Me.LblBalanzaNota.AutoSize = True
        Me.LblBalanzaNota.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblBalanzaNota.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblBalanzaNota.Location = New System.Drawing.Point(26, 50)
        Me.LblBalanzaNota.Name = "LblBalanzaNota"
        Me.LblBalanzaNota.Size = New System.Drawing.Size(0, 15)
        Me.LblBalanzaNota.TabIndex = 1
        '
        'LblMotivo
        '
        Me.LblMotivo.AutoSize = True
        Me.LblMotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblMotivo.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblMotivo.Location = New System.Drawing.Point(330, 16)
        Me.LblMotivo.Name = "LblMotivo"
        Me.LblMotivo.Size = New System.Drawing.Size(250, 15)
        Me.LblMotivo.TabIndex = 2
        Me.LblMotivo.Text = "Por que cambia el reparto"
        '
        'TxtMotivo
        '
        Me.TxtMotivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMotivo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMotivo.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtMotivo.Location = New System.Drawing.Point(333, 36)
        Me.TxtMotivo.MaxLength = 250
        Me.TxtMotivo.Name = "TxtMotivo"
        Me.TxtMotivo.Size = New System.Drawing.Size(690, 25)
        Me.TxtMotivo.TabIndex = 3
        '
        'CmdPublicar
        '
        Me.CmdPublicar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdPublicar.BackColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdPublicar.Enabled = False
        Me.CmdPublicar.FlatAppearance.BorderSize = 0
        Me.CmdPublicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdPublicar.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmdPublicar.ForeColor = System.Drawing.Color.White
        Me.CmdPublicar.Location = New System.Drawing.Point(1047, 20)
        Me.CmdPublicar.Name = "CmdPublicar"
        Me.CmdPublicar.Size = New System.Drawing.Size(220, 42)
        Me.CmdPublicar.TabIndex = 4
        Me.CmdPublicar.Text = "Publicar el reparto"
        Me.CmdPublicar.UseVisualStyleBackColor = False
        '
        'PanelEmpTop
        '
        Me.PanelEmpTop.BackColor = System.Drawing.Color.FromArgb(245, 247, 249)
        Me.PanelEmpTop.Controls.Add(Me.LblAyudaEmp)
        Me.PanelEmpTop.Controls.Add(Me.CmdGuardarEmpleados)
        Me.PanelEmpTop.Controls.Add(Me.CmdAgregarEmpleado)
        Me.PanelEmpTop.Controls.Add(Me.CboFiltroEsquema)
        Me.PanelEmpTop.Controls.Add(Me.TxtBuscarEmp)
        Me.PanelEmpTop.Controls.Add(Me.LblBuscarEmp)
        Me.PanelEmpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEmpTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelEmpTop.Name = "PanelEmpTop"
        Me.PanelEmpTop.Size = New System.Drawing.Size(1292, 74)
        Me.PanelEmpTop.TabIndex = 0
        '
        'LblBuscarEmp
        '
        Me.LblBuscarEmp.AutoSize = True
        Me.LblBuscarEmp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblBuscarEmp.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblBuscarEmp.Location = New System.Drawing.Point(24, 20)
        Me.LblBuscarEmp.Name = "LblBuscarEmp"
        Me.LblBuscarEmp.Size = New System.Drawing.Size(45, 15)
        Me.LblBuscarEmp.TabIndex = 0
        Me.LblBuscarEmp.Text = "Buscar"
        '
        'TxtBuscarEmp
        '
        Me.TxtBuscarEmp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBuscarEmp.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtBuscarEmp.Location = New System.Drawing.Point(76, 16)
        Me.TxtBuscarEmp.Name = "TxtBuscarEmp"
        Me.TxtBuscarEmp.Size = New System.Drawing.Size(280, 25)
        Me.TxtBuscarEmp.TabIndex = 1
        '
        'CboFiltroEsquema
        '
        Me.CboFiltroEsquema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboFiltroEsquema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CboFiltroEsquema.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboFiltroEsquema.Location = New System.Drawing.Point(372, 17)
        Me.CboFiltroEsquema.Name = "CboFiltroEsquema"
        Me.CboFiltroEsquema.Size = New System.Drawing.Size(210, 23)
        Me.CboFiltroEsquema.TabIndex = 2
        '
        'CmdAgregarEmpleado
        '
        Me.CmdAgregarEmpleado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdAgregarEmpleado.BackColor = System.Drawing.Color.White
        Me.CmdAgregarEmpleado.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdAgregarEmpleado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAgregarEmpleado.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdAgregarEmpleado.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdAgregarEmpleado.Location = New System.Drawing.Point(940, 16)
        Me.CmdAgregarEmpleado.Name = "CmdAgregarEmpleado"
        Me.CmdAgregarEmpleado.Size = New System.Drawing.Size(160, 28)
        Me.CmdAgregarEmpleado.TabIndex = 3
        Me.CmdAgregarEmpleado.Text = "Agregar empleado"
        Me.CmdAgregarEmpleado.UseVisualStyleBackColor = False
        '
        'CmdGuardarEmpleados
        '
        Me.CmdGuardarEmpleados.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdGuardarEmpleados.BackColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdGuardarEmpleados.Enabled = False
        Me.CmdGuardarEmpleados.FlatAppearance.BorderSize = 0
        Me.CmdGuardarEmpleados.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdGuardarEmpleados.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdGuardarEmpleados.ForeColor = System.Drawing.Color.White
        Me.CmdGuardarEmpleados.Location = New System.Drawing.Point(1112, 16)
        Me.CmdGuardarEmpleados.Name = "CmdGuardarEmpleados"
        Me.CmdGuardarEmpleados.Size = New System.Drawing.Size(156, 28)
        Me.CmdGuardarEmpleados.TabIndex = 4
        Me.CmdGuardarEmpleados.Text = "Guardar cambios"
        Me.CmdGuardarEmpleados.UseVisualStyleBackColor = False
        '
        'LblAyudaEmp
        '
        Me.LblAyudaEmp.AutoSize = True
        Me.LblAyudaEmp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblAyudaEmp.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblAyudaEmp.Location = New System.Drawing.Point(24, 49)
        Me.LblAyudaEmp.Name = "LblAyudaEmp"
        Me.LblAyudaEmp.Size = New System.Drawing.Size(0, 15)
        Me.LblAyudaEmp.TabIndex = 5
        '
        'GridEmpleados
        '
        Me.GridEmpleados.AllowUserToAddRows = False
        Me.GridEmpleados.AllowUserToDeleteRows = False
        Me.GridEmpleados.AllowUserToResizeRows = False
        Me.GridEmpleados.BackgroundColor = System.Drawing.Color.White
        Me.GridEmpleados.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridEmpleados.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.GridEmpleados.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GridEmpleados.ColumnHeadersHeight = 34
        Me.GridEmpleados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridEmpleados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEmpleados.EnableHeadersVisualStyles = False
        Me.GridEmpleados.Location = New System.Drawing.Point(0, 74)
        Me.GridEmpleados.Name = "GridEmpleados"
        Me.GridEmpleados.RowHeadersVisible = False
        Me.GridEmpleados.RowTemplate.Height = 28
        Me.GridEmpleados.Size = New System.Drawing.Size(1292, 524)
        Me.GridEmpleados.TabIndex = 1
        '
        'PanelFicha
        '
        Me.PanelFicha.BackColor = System.Drawing.Color.FromArgb(248, 250, 251)
        Me.PanelFicha.Controls.Add(Me.GridFicha)
        Me.PanelFicha.Controls.Add(Me.LblFichaResto)
        Me.PanelFicha.Controls.Add(Me.CmdTomarDelEsquema)
        Me.PanelFicha.Controls.Add(Me.LblFichaBase)
        Me.PanelFicha.Controls.Add(Me.LblFichaNombre)
        Me.PanelFicha.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelFicha.Location = New System.Drawing.Point(932, 74)
        Me.PanelFicha.Name = "PanelFicha"
        Me.PanelFicha.Padding = New System.Windows.Forms.Padding(18, 16, 18, 12)
        Me.PanelFicha.Size = New System.Drawing.Size(360, 524)
        Me.PanelFicha.TabIndex = 2
        '
        'SepFicha
        '
        Me.SepFicha.BackColor = System.Drawing.Color.FromArgb(216, 224, 230)
        Me.SepFicha.Dock = System.Windows.Forms.DockStyle.Right
        Me.SepFicha.Location = New System.Drawing.Point(931, 74)
        Me.SepFicha.Name = "SepFicha"
        Me.SepFicha.Size = New System.Drawing.Size(1, 524)
        Me.SepFicha.TabIndex = 3
        '
        'GridFicha
        '
        Me.GridFicha.AllowUserToAddRows = False
        Me.GridFicha.AllowUserToDeleteRows = False
        Me.GridFicha.AllowUserToResizeRows = False
        Me.GridFicha.BackgroundColor = System.Drawing.Color.FromArgb(248, 250, 251)
        Me.GridFicha.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridFicha.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GridFicha.ColumnHeadersVisible = False
        Me.GridFicha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridFicha.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridFicha.Location = New System.Drawing.Point(18, 214)
        Me.GridFicha.Name = "GridFicha"
        Me.GridFicha.ReadOnly = True
        Me.GridFicha.RowHeadersVisible = False
        Me.GridFicha.RowTemplate.Height = 24
        Me.GridFicha.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.GridFicha.Size = New System.Drawing.Size(324, 298)
        Me.GridFicha.TabIndex = 4
        '
        'LblFichaResto
        '
        Me.LblFichaResto.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblFichaResto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblFichaResto.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblFichaResto.Location = New System.Drawing.Point(18, 174)
        Me.LblFichaResto.Name = "LblFichaResto"
        Me.LblFichaResto.Padding = New System.Windows.Forms.Padding(0, 14, 0, 4)
        Me.LblFichaResto.Size = New System.Drawing.Size(324, 40)
        Me.LblFichaResto.TabIndex = 3
        '
        'CmdTomarDelEsquema
        '
        Me.CmdTomarDelEsquema.BackColor = System.Drawing.Color.White
        Me.CmdTomarDelEsquema.Dock = System.Windows.Forms.DockStyle.Top
        Me.CmdTomarDelEsquema.Enabled = False
        Me.CmdTomarDelEsquema.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdTomarDelEsquema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdTomarDelEsquema.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdTomarDelEsquema.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdTomarDelEsquema.Location = New System.Drawing.Point(18, 140)
        Me.CmdTomarDelEsquema.Name = "CmdTomarDelEsquema"
        Me.CmdTomarDelEsquema.Size = New System.Drawing.Size(324, 34)
        Me.CmdTomarDelEsquema.TabIndex = 2
        Me.CmdTomarDelEsquema.Text = "Usar el porcentaje del esquema"
        Me.CmdTomarDelEsquema.UseVisualStyleBackColor = False
        '
        'LblFichaBase
        '
        Me.LblFichaBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblFichaBase.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LblFichaBase.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblFichaBase.Location = New System.Drawing.Point(18, 76)
        Me.LblFichaBase.Name = "LblFichaBase"
        Me.LblFichaBase.Size = New System.Drawing.Size(324, 64)
        Me.LblFichaBase.TabIndex = 1
        '
        'LblFichaNombre
        '
        Me.LblFichaNombre.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblFichaNombre.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!)
        Me.LblFichaNombre.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.LblFichaNombre.Location = New System.Drawing.Point(18, 16)
        Me.LblFichaNombre.Name = "LblFichaNombre"
        Me.LblFichaNombre.Size = New System.Drawing.Size(324, 60)
        Me.LblFichaNombre.TabIndex = 0
        '
        'PanelCtaTop
        '
        Me.PanelCtaTop.BackColor = System.Drawing.Color.FromArgb(245, 247, 249)
        Me.PanelCtaTop.Controls.Add(Me.LblAyudaCta)
        Me.PanelCtaTop.Controls.Add(Me.CmdGuardarCuentas)
        Me.PanelCtaTop.Controls.Add(Me.CmdAltaCuenta)
        Me.PanelCtaTop.Controls.Add(Me.TxtCuentaNueva)
        Me.PanelCtaTop.Controls.Add(Me.TxtBuscarCta)
        Me.PanelCtaTop.Controls.Add(Me.LblBuscarCta)
        Me.PanelCtaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCtaTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelCtaTop.Name = "PanelCtaTop"
        Me.PanelCtaTop.Size = New System.Drawing.Size(1292, 74)
        Me.PanelCtaTop.TabIndex = 0
        '
        'LblBuscarCta
        '
        Me.LblBuscarCta.AutoSize = True
        Me.LblBuscarCta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblBuscarCta.ForeColor = System.Drawing.Color.FromArgb(70, 86, 100)
        Me.LblBuscarCta.Location = New System.Drawing.Point(24, 20)
        Me.LblBuscarCta.Name = "LblBuscarCta"
        Me.LblBuscarCta.Size = New System.Drawing.Size(45, 15)
        Me.LblBuscarCta.TabIndex = 0
        Me.LblBuscarCta.Text = "Buscar"
        '
        'TxtBuscarCta
        '
        Me.TxtBuscarCta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBuscarCta.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TxtBuscarCta.Location = New System.Drawing.Point(76, 16)
        Me.TxtBuscarCta.Name = "TxtBuscarCta"
        Me.TxtBuscarCta.Size = New System.Drawing.Size(280, 25)
        Me.TxtBuscarCta.TabIndex = 1
        '
        'TxtCuentaNueva
        '
        Me.TxtCuentaNueva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCuentaNueva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCuentaNueva.Font = New System.Drawing.Font("Consolas", 9.75!)
        Me.TxtCuentaNueva.Location = New System.Drawing.Point(870, 16)
        Me.TxtCuentaNueva.MaxLength = 30
        Me.TxtCuentaNueva.Name = "TxtCuentaNueva"
        Me.TxtCuentaNueva.Size = New System.Drawing.Size(130, 25)
        Me.TxtCuentaNueva.TabIndex = 2
        '
        'CmdAltaCuenta
        '
        Me.CmdAltaCuenta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdAltaCuenta.BackColor = System.Drawing.Color.White
        Me.CmdAltaCuenta.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdAltaCuenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAltaCuenta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdAltaCuenta.ForeColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdAltaCuenta.Location = New System.Drawing.Point(1006, 16)
        Me.CmdAltaCuenta.Name = "CmdAltaCuenta"
        Me.CmdAltaCuenta.Size = New System.Drawing.Size(94, 28)
        Me.CmdAltaCuenta.TabIndex = 3
        Me.CmdAltaCuenta.Text = "Agregar"
        Me.CmdAltaCuenta.UseVisualStyleBackColor = False
        '
        'CmdGuardarCuentas
        '
        Me.CmdGuardarCuentas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdGuardarCuentas.BackColor = System.Drawing.Color.FromArgb(184, 198, 208)
        Me.CmdGuardarCuentas.Enabled = False
        Me.CmdGuardarCuentas.FlatAppearance.BorderSize = 0
        Me.CmdGuardarCuentas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdGuardarCuentas.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdGuardarCuentas.ForeColor = System.Drawing.Color.White
        Me.CmdGuardarCuentas.Location = New System.Drawing.Point(1112, 16)
        Me.CmdGuardarCuentas.Name = "CmdGuardarCuentas"
        Me.CmdGuardarCuentas.Size = New System.Drawing.Size(156, 28)
        Me.CmdGuardarCuentas.TabIndex = 4
        Me.CmdGuardarCuentas.Text = "Guardar cambios"
        Me.CmdGuardarCuentas.UseVisualStyleBackColor = False
        '
        'LblAyudaCta
        '
        Me.LblAyudaCta.AutoSize = True
        Me.LblAyudaCta.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblAyudaCta.ForeColor = System.Drawing.Color.FromArgb(108, 124, 138)
        Me.LblAyudaCta.Location = New System.Drawing.Point(24, 49)
        Me.LblAyudaCta.Name = "LblAyudaCta"
        Me.LblAyudaCta.Size = New System.Drawing.Size(0, 15)
        Me.LblAyudaCta.TabIndex = 5
        '
        'GridCuentas
        '
        Me.GridCuentas.AllowUserToAddRows = False
        Me.GridCuentas.AllowUserToDeleteRows = False
        Me.GridCuentas.AllowUserToResizeRows = False
        Me.GridCuentas.BackgroundColor = System.Drawing.Color.White
        Me.GridCuentas.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridCuentas.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.GridCuentas.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.GridCuentas.ColumnHeadersHeight = 34
        Me.GridCuentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridCuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCuentas.EnableHeadersVisualStyles = False
        Me.GridCuentas.Location = New System.Drawing.Point(0, 74)
        Me.GridCuentas.Name = "GridCuentas"
        Me.GridCuentas.RowHeadersVisible = False
        Me.GridCuentas.RowTemplate.Height = 28
        Me.GridCuentas.Size = New System.Drawing.Size(1292, 524)
        Me.GridCuentas.TabIndex = 1
        '
        'PanelPie
        '
        Me.PanelPie.BackColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.PanelPie.Controls.Add(Me.CmdSalir)
        Me.PanelPie.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPie.Location = New System.Drawing.Point(0, 698)
        Me.PanelPie.Name = "PanelPie"
        Me.PanelPie.Size = New System.Drawing.Size(1300, 46)
        Me.PanelPie.TabIndex = 2
        '
        'CmdSalir
        '
        Me.CmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdSalir.BackColor = System.Drawing.Color.FromArgb(28, 61, 82)
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(90, 120, 140)
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CmdSalir.ForeColor = System.Drawing.Color.White
        Me.CmdSalir.Location = New System.Drawing.Point(1180, 8)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(96, 30)
        Me.CmdSalir.TabIndex = 0
        Me.CmdSalir.Text = "Cerrar"
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'frmProrrateoConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1300, 744)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.PanelPie)
        Me.Controls.Add(Me.PanelHeader)
        Me.MinimumSize = New System.Drawing.Size(1120, 640)
        Me.Name = "frmProrrateoConfig"
        Me.Text = "Prorrateo de nomina"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.Tabs.ResumeLayout(False)
        Me.TabEsquemas.ResumeLayout(False)
        Me.TabEmpleados.ResumeLayout(False)
        Me.TabCuentas.ResumeLayout(False)
        Me.PanelLista.ResumeLayout(False)
        Me.PanelNuevo.ResumeLayout(False)
        Me.PanelDetalle.ResumeLayout(False)
        Me.PanelDetalle.PerformLayout()
        Me.PanelPropuesta.ResumeLayout(False)
        Me.PanelPropuesta.PerformLayout()
        Me.PanelTituloEsq.ResumeLayout(False)
        Me.PanelTituloEsq.PerformLayout()
        Me.PanelPublicar.ResumeLayout(False)
        Me.PanelPublicar.PerformLayout()
        Me.PanelEmpTop.ResumeLayout(False)
        Me.PanelEmpTop.PerformLayout()
        Me.PanelFicha.ResumeLayout(False)
        Me.PanelCtaTop.ResumeLayout(False)
        Me.PanelCtaTop.PerformLayout()
        Me.PanelPie.ResumeLayout(False)
        CType(Me.GridEsquemas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDetEsq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEmpleados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridFicha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCuentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LblSubtitulo As System.Windows.Forms.Label
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabEsquemas As System.Windows.Forms.TabPage
    Friend WithEvents TabEmpleados As System.Windows.Forms.TabPage
    Friend WithEvents TabCuentas As System.Windows.Forms.TabPage
    Friend WithEvents PanelLista As System.Windows.Forms.Panel
    Friend WithEvents GridEsquemas As System.Windows.Forms.DataGridView
    Friend WithEvents LblLista As System.Windows.Forms.Label
    Friend WithEvents PanelNuevo As System.Windows.Forms.Panel
    Friend WithEvents CmdNuevoEsquema As System.Windows.Forms.Button
    Friend WithEvents SepLista As System.Windows.Forms.Panel
    Friend WithEvents PanelDetalle As System.Windows.Forms.Panel
    Friend WithEvents GridDetEsq As System.Windows.Forms.DataGridView
    Friend WithEvents PanelPropuesta As System.Windows.Forms.Panel
    Friend WithEvents LblProponer As System.Windows.Forms.Label
    Friend WithEvents CboFuente As System.Windows.Forms.ComboBox
    Friend WithEvents LblDe As System.Windows.Forms.Label
    Friend WithEvents CboMesProp As System.Windows.Forms.ComboBox
    Friend WithEvents TxtEjercicioProp As System.Windows.Forms.TextBox
    Friend WithEvents CmdProponer As System.Windows.Forms.Button
    Friend WithEvents ChkMostrarCeros As System.Windows.Forms.CheckBox
    Friend WithEvents LblVacio As System.Windows.Forms.Label
    Friend WithEvents PanelTituloEsq As System.Windows.Forms.Panel
    Friend WithEvents LblEsqNombre As System.Windows.Forms.Label
    Friend WithEvents LblEsqMeta As System.Windows.Forms.Label
    Friend WithEvents PanelPublicar As System.Windows.Forms.Panel
    Friend WithEvents LblBalanza As System.Windows.Forms.Label
    Friend WithEvents LblBalanzaNota As System.Windows.Forms.Label
    Friend WithEvents LblMotivo As System.Windows.Forms.Label
    Friend WithEvents TxtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents CmdPublicar As System.Windows.Forms.Button
    Friend WithEvents PanelEmpTop As System.Windows.Forms.Panel
    Friend WithEvents LblBuscarEmp As System.Windows.Forms.Label
    Friend WithEvents TxtBuscarEmp As System.Windows.Forms.TextBox
    Friend WithEvents CboFiltroEsquema As System.Windows.Forms.ComboBox
    Friend WithEvents CmdAgregarEmpleado As System.Windows.Forms.Button
    Friend WithEvents CmdGuardarEmpleados As System.Windows.Forms.Button
    Friend WithEvents LblAyudaEmp As System.Windows.Forms.Label
    Friend WithEvents GridEmpleados As System.Windows.Forms.DataGridView
    Friend WithEvents PanelFicha As System.Windows.Forms.Panel
    Friend WithEvents SepFicha As System.Windows.Forms.Panel
    Friend WithEvents LblFichaNombre As System.Windows.Forms.Label
    Friend WithEvents LblFichaBase As System.Windows.Forms.Label
    Friend WithEvents LblFichaResto As System.Windows.Forms.Label
    Friend WithEvents GridFicha As System.Windows.Forms.DataGridView
    Friend WithEvents CmdTomarDelEsquema As System.Windows.Forms.Button
    Friend WithEvents PanelCtaTop As System.Windows.Forms.Panel
    Friend WithEvents LblBuscarCta As System.Windows.Forms.Label
    Friend WithEvents TxtBuscarCta As System.Windows.Forms.TextBox
    Friend WithEvents TxtCuentaNueva As System.Windows.Forms.TextBox
    Friend WithEvents CmdAltaCuenta As System.Windows.Forms.Button
    Friend WithEvents CmdGuardarCuentas As System.Windows.Forms.Button
    Friend WithEvents LblAyudaCta As System.Windows.Forms.Label
    Friend WithEvents GridCuentas As System.Windows.Forms.DataGridView
    Friend WithEvents PanelPie As System.Windows.Forms.Panel
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
End Class
