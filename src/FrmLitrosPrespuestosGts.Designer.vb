<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLitrosPrespuestosGts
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgv_prorrateos = New System.Windows.Forms.DataGridView()
        Me.MES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LITROS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEmpleado = New System.Windows.Forms.Label()
        Me.cmdImportar = New System.Windows.Forms.Button()
        CType(Me.dgv_prorrateos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_prorrateos
        '
        Me.dgv_prorrateos.AllowUserToAddRows = False
        Me.dgv_prorrateos.AllowUserToDeleteRows = False
        Me.dgv_prorrateos.AllowUserToResizeColumns = False
        Me.dgv_prorrateos.AllowUserToResizeRows = False
        Me.dgv_prorrateos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_prorrateos.BackgroundColor = System.Drawing.Color.White
        Me.dgv_prorrateos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv_prorrateos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.IndianRed
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_prorrateos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_prorrateos.ColumnHeadersHeight = 29
        Me.dgv_prorrateos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_prorrateos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MES, Me.LITROS})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_prorrateos.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_prorrateos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_prorrateos.EnableHeadersVisualStyles = False
        Me.dgv_prorrateos.GridColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(161, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.dgv_prorrateos.Location = New System.Drawing.Point(0, 0)
        Me.dgv_prorrateos.MultiSelect = False
        Me.dgv_prorrateos.Name = "dgv_prorrateos"
        Me.dgv_prorrateos.RowHeadersVisible = False
        Me.dgv_prorrateos.RowHeadersWidth = 51
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Narrow", 10.8!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MistyRose
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv_prorrateos.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_prorrateos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_prorrateos.Size = New System.Drawing.Size(288, 320)
        Me.dgv_prorrateos.TabIndex = 576
        '
        'MES
        '
        Me.MES.HeaderText = "MES"
        Me.MES.Name = "MES"
        '
        'LITROS
        '
        Me.LITROS.HeaderText = "LITROS"
        Me.LITROS.Name = "LITROS"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblEmpleado)
        Me.Panel1.Controls.Add(Me.cmdImportar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 320)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(288, 71)
        Me.Panel1.TabIndex = 575
        '
        'lblEmpleado
        '
        Me.lblEmpleado.AutoSize = True
        Me.lblEmpleado.Location = New System.Drawing.Point(10, 12)
        Me.lblEmpleado.Name = "lblEmpleado"
        Me.lblEmpleado.Size = New System.Drawing.Size(10, 13)
        Me.lblEmpleado.TabIndex = 597
        Me.lblEmpleado.Text = "-"
        '
        'cmdImportar
        '
        Me.cmdImportar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdImportar.BackColor = System.Drawing.Color.White
        Me.cmdImportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdImportar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.cmdImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.cmdImportar.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmdImportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportar.Location = New System.Drawing.Point(9, 28)
        Me.cmdImportar.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(101, 37)
        Me.cmdImportar.TabIndex = 596
        Me.cmdImportar.Text = "GUARDAR"
        Me.cmdImportar.UseVisualStyleBackColor = False
        '
        'FrmLitrosPrespuestosGts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(288, 391)
        Me.Controls.Add(Me.dgv_prorrateos)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmLitrosPrespuestosGts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Litros"
        CType(Me.dgv_prorrateos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents dgv_prorrateos As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdImportar As Button
    Friend WithEvents MES As DataGridViewTextBoxColumn
    Friend WithEvents LITROS As DataGridViewTextBoxColumn
    Friend WithEvents lblEmpleado As Label
End Class
