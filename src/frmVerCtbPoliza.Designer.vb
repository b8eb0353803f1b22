<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmVerCtbPoliza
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbEmpresa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtPoliza = New System.Windows.Forms.TextBox()
        Me.TxtAccion = New System.Windows.Forms.TextBox()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCargos = New System.Windows.Forms.TextBox()
        Me.TxtAbonos = New System.Windows.Forms.TextBox()
        Me.CmdSalir = New System.Windows.Forms.Button()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empresa"
        '
        'CmbEmpresa
        '
        Me.CmbEmpresa.Enabled = False
        Me.CmbEmpresa.Location = New System.Drawing.Point(66, 12)
        Me.CmbEmpresa.Name = "CmbEmpresa"
        Me.CmbEmpresa.Size = New System.Drawing.Size(70, 21)
        Me.CmbEmpresa.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(150, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Poliza"
        '
        'TxtPoliza
        '
        Me.TxtPoliza.Location = New System.Drawing.Point(193, 12)
        Me.TxtPoliza.Name = "TxtPoliza"
        Me.TxtPoliza.ReadOnly = True
        Me.TxtPoliza.Size = New System.Drawing.Size(120, 20)
        Me.TxtPoliza.TabIndex = 3
        '
        'TxtAccion
        '
        Me.TxtAccion.Location = New System.Drawing.Point(325, 12)
        Me.TxtAccion.Name = "TxtAccion"
        Me.TxtAccion.ReadOnly = True
        Me.TxtAccion.Size = New System.Drawing.Size(90, 20)
        Me.TxtAccion.TabIndex = 4
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Grid.Location = New System.Drawing.Point(12, 42)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.Size = New System.Drawing.Size(660, 300)
        Me.Grid.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(330, 355)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cargos / Abonos"
        '
        'TxtCargos
        '
        Me.TxtCargos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCargos.Location = New System.Drawing.Point(427, 352)
        Me.TxtCargos.Name = "TxtCargos"
        Me.TxtCargos.ReadOnly = True
        Me.TxtCargos.Size = New System.Drawing.Size(120, 20)
        Me.TxtCargos.TabIndex = 7
        Me.TxtCargos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtAbonos
        '
        Me.TxtAbonos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtAbonos.Location = New System.Drawing.Point(552, 352)
        Me.TxtAbonos.Name = "TxtAbonos"
        Me.TxtAbonos.ReadOnly = True
        Me.TxtAbonos.Size = New System.Drawing.Size(120, 20)
        Me.TxtAbonos.TabIndex = 8
        Me.TxtAbonos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmdSalir
        '
        Me.CmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdSalir.Location = New System.Drawing.Point(12, 348)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(85, 28)
        Me.CmdSalir.TabIndex = 9
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.UseVisualStyleBackColor = True
        '
        'frmVerCtbPoliza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdSalir
        Me.ClientSize = New System.Drawing.Size(684, 386)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.TxtAbonos)
        Me.Controls.Add(Me.TxtCargos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.TxtAccion)
        Me.Controls.Add(Me.TxtPoliza)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmbEmpresa)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmVerCtbPoliza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Poliza Contable"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtPoliza As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccion As System.Windows.Forms.TextBox
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCargos As System.Windows.Forms.TextBox
    Friend WithEvents TxtAbonos As System.Windows.Forms.TextBox
    Friend WithEvents CmdSalir As System.Windows.Forms.Button
End Class
