<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProrrateoNomina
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
        Me.FrameFiltros = New System.Windows.Forms.GroupBox()
        Me.LblPeriodo = New System.Windows.Forms.Label()
        Me.CboMes = New System.Windows.Forms.ComboBox()
        Me.TxtEjercicio = New System.Windows.Forms.TextBox()
        Me.CmdCalcular = New System.Windows.Forms.Button()
        Me.CmdGenerar = New System.Windows.Forms.Button()
        Me.CmdCancelarCorrida = New System.Windows.Forms.Button()
        Me.CmdExportar = New System.Windows.Forms.Button()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.LblCorrida = New System.Windows.Forms.Label()
        Me.SplitPrincipal = New System.Windows.Forms.SplitContainer()
        Me.GridResumen = New System.Windows.Forms.DataGridView()
        Me.ColSucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoActual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObjetivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCargo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GridDetalle = New System.Windows.Forms.DataGridView()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEsquema = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSaldoDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColObjDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDebe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHaber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblResumen = New System.Windows.Forms.Label()
        Me.LblDetalle = New System.Windows.Forms.Label()
        Me.PanelCuadre = New System.Windows.Forms.Panel()
        Me.LblCuadre = New System.Windows.Forms.Label()
        Me.LblTotales = New System.Windows.Forms.Label()
        Me.FrameFiltros.SuspendLayout()
        CType(Me.SplitPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPrincipal.Panel1.SuspendLayout()
        Me.SplitPrincipal.Panel2.SuspendLayout()
        Me.SplitPrincipal.SuspendLayout()
        CType(Me.GridResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCuadre.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameFiltros
        '
        Me.FrameFiltros.Controls.Add(Me.LblCorrida)
        Me.FrameFiltros.Controls.Add(Me.CmdSalir)
        Me.FrameFiltros.Controls.Add(Me.CmdExportar)
        Me.FrameFiltros.Controls.Add(Me.CmdCancelarCorrida)
        Me.FrameFiltros.Controls.Add(Me.CmdGenerar)
        Me.FrameFiltros.Controls.Add(Me.CmdCalcular)
        Me.FrameFiltros.Controls.Add(Me.TxtEjercicio)
        Me.FrameFiltros.Controls.Add(Me.CboMes)
        Me.FrameFiltros.Controls.Add(Me.LblPeriodo)
        Me.FrameFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.FrameFiltros.ForeColor = System.Drawing.Color.White
        Me.FrameFiltros.Location = New System.Drawing.Point(0, 0)
        Me.FrameFiltros.Name = "FrameFiltros"
        Me.FrameFiltros.Size = New System.Drawing.Size(1104, 70)
        Me.FrameFiltros.TabIndex = 0
        Me.FrameFiltros.TabStop = False
        Me.FrameFiltros.Text = "Reclasificacion de nomina por sucursal"
        '
        'LblPeriodo
        '
        Me.LblPeriodo.AutoSize = True
        Me.LblPeriodo.Location = New System.Drawing.Point(12, 30)
        Me.LblPeriodo.Name = "LblPeriodo"
        Me.LblPeriodo.Size = New System.Drawing.Size(48, 16)
        Me.LblPeriodo.TabIndex = 0
        Me.LblPeriodo.Text = "Periodo"
        '
        'CboMes
        '
        Me.CboMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMes.FormattingEnabled = True
        Me.CboMes.Location = New System.Drawing.Point(66, 26)
        Me.CboMes.Name = "CboMes"
        Me.CboMes.Size = New System.Drawing.Size(130, 24)
        Me.CboMes.TabIndex = 1
        '
        'TxtEjercicio
        '
        Me.TxtEjercicio.Location = New System.Drawing.Point(202, 26)
        Me.TxtEjercicio.MaxLength = 4
        Me.TxtEjercicio.Name = "TxtEjercicio"
        Me.TxtEjercicio.Size = New System.Drawing.Size(60, 22)
        Me.TxtEjercicio.TabIndex = 2
        '
        'CmdCalcular
        '
        Me.CmdCalcular.BackColor = System.Drawing.Color.White
        Me.CmdCalcular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCalcular.ForeColor = System.Drawing.Color.Black
        Me.CmdCalcular.Location = New System.Drawing.Point(280, 24)
        Me.CmdCalcular.Name = "CmdCalcular"
        Me.CmdCalcular.Size = New System.Drawing.Size(150, 27)
        Me.CmdCalcular.TabIndex = 3
        Me.CmdCalcular.Text = "Calcular el mes"
        Me.CmdCalcular.UseVisualStyleBackColor = False
        '
        'CmdGenerar
        '
        Me.CmdGenerar.BackColor = System.Drawing.Color.White
        Me.CmdGenerar.Enabled = False
        Me.CmdGenerar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdGenerar.ForeColor = System.Drawing.Color.Black
        Me.CmdGenerar.Location = New System.Drawing.Point(436, 24)
        Me.CmdGenerar.Name = "CmdGenerar"
        Me.CmdGenerar.Size = New System.Drawing.Size(170, 27)
        Me.CmdGenerar.TabIndex = 4
        Me.CmdGenerar.Text = "Generar la poliza"
        Me.CmdGenerar.UseVisualStyleBackColor = False
        '
        'CmdCancelarCorrida
        '
        Me.CmdCancelarCorrida.BackColor = System.Drawing.Color.White
        Me.CmdCancelarCorrida.Enabled = False
        Me.CmdCancelarCorrida.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancelarCorrida.ForeColor = System.Drawing.Color.Black
        Me.CmdCancelarCorrida.Location = New System.Drawing.Point(612, 24)
        Me.CmdCancelarCorrida.Name = "CmdCancelarCorrida"
        Me.CmdCancelarCorrida.Size = New System.Drawing.Size(150, 27)
        Me.CmdCancelarCorrida.TabIndex = 5
        Me.CmdCancelarCorrida.Text = "Cancelar corrida"
        Me.CmdCancelarCorrida.UseVisualStyleBackColor = False
        '
        'CmdExportar
        '
        Me.CmdExportar.BackColor = System.Drawing.Color.White
        Me.CmdExportar.Enabled = False
        Me.CmdExportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdExportar.ForeColor = System.Drawing.Color.Black
        Me.CmdExportar.Location = New System.Drawing.Point(768, 24)
        Me.CmdExportar.Name = "CmdExportar"
        Me.CmdExportar.Size = New System.Drawing.Size(130, 27)
        Me.CmdExportar.TabIndex = 6
        Me.CmdExportar.Text = "Exportar a Excel"
        Me.CmdExportar.UseVisualStyleBackColor = False
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.ForeColor = System.Drawing.Color.Black
        Me.CmdSalir.Location = New System.Drawing.Point(1004, 24)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(88, 27)
        Me.CmdSalir.TabIndex = 7
        Me.CmdSalir.Text = "Salir"
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'LblCorrida
        '
        Me.LblCorrida.AutoSize = True
        Me.LblCorrida.Location = New System.Drawing.Point(12, 52)
        Me.LblCorrida.Name = "LblCorrida"
        Me.LblCorrida.Size = New System.Drawing.Size(0, 16)
        Me.LblCorrida.TabIndex = 8
        '
        'SplitPrincipal
        '
        Me.SplitPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitPrincipal.Location = New System.Drawing.Point(0, 70)
        Me.SplitPrincipal.Name = "SplitPrincipal"
        Me.SplitPrincipal.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitPrincipal.Panel1
        '
        Me.SplitPrincipal.Panel1.Controls.Add(Me.GridResumen)
        Me.SplitPrincipal.Panel1.Controls.Add(Me.LblResumen)
        '
        'SplitPrincipal.Panel2
        '
        Me.SplitPrincipal.Panel2.Controls.Add(Me.GridDetalle)
        Me.SplitPrincipal.Panel2.Controls.Add(Me.LblDetalle)
        Me.SplitPrincipal.Size = New System.Drawing.Size(1104, 520)
        Me.SplitPrincipal.SplitterDistance = 230
        Me.SplitPrincipal.TabIndex = 1
        '
        'GridResumen
        '
        Me.GridResumen.AllowUserToAddRows = False
        Me.GridResumen.AllowUserToDeleteRows = False
        Me.GridResumen.BackgroundColor = System.Drawing.Color.White
        Me.GridResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSucursal, Me.ColSaldoActual, Me.ColObjetivo, Me.ColCargo, Me.ColAbono, Me.ColMovimiento})
        Me.GridResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridResumen.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridResumen.Location = New System.Drawing.Point(0, 20)
        Me.GridResumen.Name = "GridResumen"
        Me.GridResumen.ReadOnly = True
        Me.GridResumen.RowHeadersVisible = False
        Me.GridResumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridResumen.Size = New System.Drawing.Size(1104, 210)
        Me.GridResumen.TabIndex = 1
        '
        'ColSucursal
        '
        Me.ColSucursal.HeaderText = "Sucursal"
        Me.ColSucursal.Name = "ColSucursal"
        Me.ColSucursal.ReadOnly = True
        Me.ColSucursal.Width = 160
        '
        'ColSaldoActual
        '
        Me.ColSaldoActual.HeaderText = "Tiene hoy"
        Me.ColSaldoActual.Name = "ColSaldoActual"
        Me.ColSaldoActual.ReadOnly = True
        Me.ColSaldoActual.Width = 130
        '
        'ColObjetivo
        '
        Me.ColObjetivo.HeaderText = "Le toca"
        Me.ColObjetivo.Name = "ColObjetivo"
        Me.ColObjetivo.ReadOnly = True
        Me.ColObjetivo.Width = 130
        '
        'ColCargo
        '
        Me.ColCargo.HeaderText = "Cargo"
        Me.ColCargo.Name = "ColCargo"
        Me.ColCargo.ReadOnly = True
        Me.ColCargo.Width = 130
        '
        'ColAbono
        '
        Me.ColAbono.HeaderText = "Abono"
        Me.ColAbono.Name = "ColAbono"
        Me.ColAbono.ReadOnly = True
        Me.ColAbono.Width = 130
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movimiento neto"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.ReadOnly = True
        Me.ColMovimiento.Width = 140
        '
        'GridDetalle
        '
        Me.GridDetalle.AllowUserToAddRows = False
        Me.GridDetalle.AllowUserToDeleteRows = False
        Me.GridDetalle.BackgroundColor = System.Drawing.Color.White
        Me.GridDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridDetalle.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColEmpleado, Me.ColNombre, Me.ColCuenta, Me.ColSucDet, Me.ColEsquema, Me.ColSaldoDet, Me.ColObjDet, Me.ColDebe, Me.ColHaber})
        Me.GridDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDetalle.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridDetalle.Location = New System.Drawing.Point(0, 20)
        Me.GridDetalle.Name = "GridDetalle"
        Me.GridDetalle.ReadOnly = True
        Me.GridDetalle.RowHeadersVisible = False
        Me.GridDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridDetalle.Size = New System.Drawing.Size(1104, 266)
        Me.GridDetalle.TabIndex = 1
        '
        'ColEmpleado
        '
        Me.ColEmpleado.HeaderText = "Empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.ReadOnly = True
        Me.ColEmpleado.Width = 80
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 230
        '
        'ColCuenta
        '
        Me.ColCuenta.HeaderText = "Cuenta"
        Me.ColCuenta.Name = "ColCuenta"
        Me.ColCuenta.ReadOnly = True
        Me.ColCuenta.Width = 150
        '
        'ColSucDet
        '
        Me.ColSucDet.HeaderText = "Sucursal"
        Me.ColSucDet.Name = "ColSucDet"
        Me.ColSucDet.ReadOnly = True
        Me.ColSucDet.Width = 130
        '
        'ColEsquema
        '
        Me.ColEsquema.HeaderText = "Esquema"
        Me.ColEsquema.Name = "ColEsquema"
        Me.ColEsquema.ReadOnly = True
        Me.ColEsquema.Width = 120
        '
        'ColSaldoDet
        '
        Me.ColSaldoDet.HeaderText = "Tiene hoy"
        Me.ColSaldoDet.Name = "ColSaldoDet"
        Me.ColSaldoDet.ReadOnly = True
        Me.ColSaldoDet.Width = 110
        '
        'ColObjDet
        '
        Me.ColObjDet.HeaderText = "Le toca"
        Me.ColObjDet.Name = "ColObjDet"
        Me.ColObjDet.ReadOnly = True
        Me.ColObjDet.Width = 110
        '
        'ColDebe
        '
        Me.ColDebe.HeaderText = "Debe"
        Me.ColDebe.Name = "ColDebe"
        Me.ColDebe.ReadOnly = True
        Me.ColDebe.Width = 110
        '
        'ColHaber
        '
        Me.ColHaber.HeaderText = "Haber"
        Me.ColHaber.Name = "ColHaber"
        Me.ColHaber.ReadOnly = True
        Me.ColHaber.Width = 110
        '
        'LblResumen
        '
        Me.LblResumen.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.LblResumen.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblResumen.ForeColor = System.Drawing.Color.White
        Me.LblResumen.Location = New System.Drawing.Point(0, 0)
        Me.LblResumen.Name = "LblResumen"
        Me.LblResumen.Size = New System.Drawing.Size(1104, 20)
        Me.LblResumen.TabIndex = 0
        Me.LblResumen.Text = "   Que le toca a cada sucursal"
        Me.LblResumen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDetalle
        '
        Me.LblDetalle.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.LblDetalle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblDetalle.ForeColor = System.Drawing.Color.White
        Me.LblDetalle.Location = New System.Drawing.Point(0, 0)
        Me.LblDetalle.Name = "LblDetalle"
        Me.LblDetalle.Size = New System.Drawing.Size(1104, 20)
        Me.LblDetalle.TabIndex = 0
        Me.LblDetalle.Text = "   Renglon por renglon"
        Me.LblDetalle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelCuadre
        '
        Me.PanelCuadre.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.PanelCuadre.Controls.Add(Me.LblTotales)
        Me.PanelCuadre.Controls.Add(Me.LblCuadre)
        Me.PanelCuadre.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelCuadre.Location = New System.Drawing.Point(0, 590)
        Me.PanelCuadre.Name = "PanelCuadre"
        Me.PanelCuadre.Size = New System.Drawing.Size(1104, 36)
        Me.PanelCuadre.TabIndex = 2
        '
        'LblCuadre
        '
        Me.LblCuadre.AutoSize = True
        Me.LblCuadre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblCuadre.ForeColor = System.Drawing.Color.White
        Me.LblCuadre.Location = New System.Drawing.Point(700, 9)
        Me.LblCuadre.Name = "LblCuadre"
        Me.LblCuadre.Size = New System.Drawing.Size(0, 15)
        Me.LblCuadre.TabIndex = 1
        '
        'LblTotales
        '
        Me.LblTotales.AutoSize = True
        Me.LblTotales.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LblTotales.ForeColor = System.Drawing.Color.White
        Me.LblTotales.Location = New System.Drawing.Point(12, 9)
        Me.LblTotales.Name = "LblTotales"
        Me.LblTotales.Size = New System.Drawing.Size(0, 15)
        Me.LblTotales.TabIndex = 0
        '
        'frmProrrateoNomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1104, 626)
        Me.Controls.Add(Me.SplitPrincipal)
        Me.Controls.Add(Me.PanelCuadre)
        Me.Controls.Add(Me.FrameFiltros)
        Me.Name = "frmProrrateoNomina"
        Me.Text = "Reclasificacion de nomina por sucursal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.FrameFiltros.ResumeLayout(False)
        Me.FrameFiltros.PerformLayout()
        Me.SplitPrincipal.Panel1.ResumeLayout(False)
        Me.SplitPrincipal.Panel2.ResumeLayout(False)
        CType(Me.SplitPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPrincipal.ResumeLayout(False)
        CType(Me.GridResumen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCuadre.ResumeLayout(False)
        Me.PanelCuadre.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FrameFiltros As GroupBox
    Friend WithEvents LblPeriodo As Label
    Friend WithEvents CboMes As ComboBox
    Friend WithEvents TxtEjercicio As TextBox
    Friend WithEvents CmdCalcular As Button
    Friend WithEvents CmdGenerar As Button
    Friend WithEvents CmdCancelarCorrida As Button
    Friend WithEvents CmdExportar As Button
    Friend WithEvents CmdSalir As Button
    Friend WithEvents LblCorrida As Label
    Friend WithEvents SplitPrincipal As SplitContainer
    Friend WithEvents GridResumen As DataGridView
    Friend WithEvents GridDetalle As DataGridView
    Friend WithEvents LblResumen As Label
    Friend WithEvents LblDetalle As Label
    Friend WithEvents PanelCuadre As Panel
    Friend WithEvents LblCuadre As Label
    Friend WithEvents LblTotales As Label
    Friend WithEvents ColSucursal As DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoActual As DataGridViewTextBoxColumn
    Friend WithEvents ColObjetivo As DataGridViewTextBoxColumn
    Friend WithEvents ColCargo As DataGridViewTextBoxColumn
    Friend WithEvents ColAbono As DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As DataGridViewTextBoxColumn
    Friend WithEvents ColCuenta As DataGridViewTextBoxColumn
    Friend WithEvents ColSucDet As DataGridViewTextBoxColumn
    Friend WithEvents ColEsquema As DataGridViewTextBoxColumn
    Friend WithEvents ColSaldoDet As DataGridViewTextBoxColumn
    Friend WithEvents ColObjDet As DataGridViewTextBoxColumn
    Friend WithEvents ColDebe As DataGridViewTextBoxColumn
    Friend WithEvents ColHaber As DataGridViewTextBoxColumn
End Class
