<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ErpNominas_Carga_Cuentas
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tlpPrincipal = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvCuentasEmpleado = New System.Windows.Forms.DataGridView()
        Me.ClmIdEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmId_CuentaCtb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmAsignada = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tlpPrincipal.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvCuentasEmpleado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlpPrincipal
        '
        Me.tlpPrincipal.ColumnCount = 3
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.tlpPrincipal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.Controls.Add(Me.lblTitulo, 1, 1)
        Me.tlpPrincipal.Controls.Add(Me.btnGuardar, 1, 3)
        Me.tlpPrincipal.Controls.Add(Me.TableLayoutPanel1, 1, 2)
        Me.tlpPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tlpPrincipal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tlpPrincipal.Name = "tlpPrincipal"
        Me.tlpPrincipal.RowCount = 4
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.3295!))
        Me.tlpPrincipal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.72797!))
        Me.tlpPrincipal.Size = New System.Drawing.Size(963, 522)
        Me.tlpPrincipal.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(51, 26)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(860, 52)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "lblEmpleado"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGuardar
        '
        Me.btnGuardar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGuardar.Location = New System.Drawing.Point(51, 467)
        Me.btnGuardar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(860, 53)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        Me.btnGuardar.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvCuentasEmpleado, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(51, 80)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(860, 383)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'gvCuentasEmpleado
        '
        Me.gvCuentasEmpleado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvCuentasEmpleado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClmIdEmpleado, Me.ClmId_CuentaCtb, Me.ClmCuenta, Me.ClmAsignada})
        Me.gvCuentasEmpleado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCuentasEmpleado.Location = New System.Drawing.Point(3, 2)
        Me.gvCuentasEmpleado.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gvCuentasEmpleado.Name = "gvCuentasEmpleado"
        Me.gvCuentasEmpleado.RowHeadersVisible = False
        Me.gvCuentasEmpleado.RowHeadersWidth = 62
        Me.gvCuentasEmpleado.RowTemplate.Height = 28
        Me.gvCuentasEmpleado.Size = New System.Drawing.Size(854, 379)
        Me.gvCuentasEmpleado.TabIndex = 0
        '
        'ClmIdEmpleado
        '
        Me.ClmIdEmpleado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClmIdEmpleado.HeaderText = "IdEmpleado"
        Me.ClmIdEmpleado.MinimumWidth = 8
        Me.ClmIdEmpleado.Name = "ClmIdEmpleado"
        Me.ClmIdEmpleado.Visible = False
        '
        'ClmId_CuentaCtb
        '
        Me.ClmId_CuentaCtb.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClmId_CuentaCtb.HeaderText = "Id_CuentaCtb"
        Me.ClmId_CuentaCtb.Name = "ClmId_CuentaCtb"
        Me.ClmId_CuentaCtb.Width = 122
        '
        'ClmCuenta
        '
        Me.ClmCuenta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClmCuenta.DefaultCellStyle = DataGridViewCellStyle1
        Me.ClmCuenta.HeaderText = "Cuenta"
        Me.ClmCuenta.MinimumWidth = 8
        Me.ClmCuenta.Name = "ClmCuenta"
        Me.ClmCuenta.ReadOnly = True
        Me.ClmCuenta.Width = 82
        '
        'ClmAsignada
        '
        Me.ClmAsignada.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClmAsignada.HeaderText = "Asignada"
        Me.ClmAsignada.MinimumWidth = 8
        Me.ClmAsignada.Name = "ClmAsignada"
        Me.ClmAsignada.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClmAsignada.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ClmAsignada.Width = 96
        '
        'ErpNominas_Carga_Cuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(963, 522)
        Me.Controls.Add(Me.tlpPrincipal)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Carga_Cuentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Relacionar Gastos a Empleado"
        Me.tlpPrincipal.ResumeLayout(False)
        Me.tlpPrincipal.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvCuentasEmpleado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tlpPrincipal As TableLayoutPanel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents gvCuentasEmpleado As DataGridView
    Friend WithEvents btnGuardar As Button
    Friend WithEvents ClmIdEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ClmId_CuentaCtb As DataGridViewTextBoxColumn
    Friend WithEvents ClmCuenta As DataGridViewTextBoxColumn
    Friend WithEvents ClmAsignada As DataGridViewCheckBoxColumn
End Class
