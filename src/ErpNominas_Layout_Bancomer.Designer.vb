<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Layout_Bancomer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Layout_Bancomer))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBuscaArchivo = New System.Windows.Forms.Button()
        Me.TxtNombreLayout = New System.Windows.Forms.TextBox()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.Dialogo = New System.Windows.Forms.SaveFileDialog()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColConsecutivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRFC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumeroCuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBancoDestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPlaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(831, 17)
        Me.Label2.TabIndex = 425
        Me.Label2.Text = "Seleccionar ruta para guardar el archivo generado con el layout de la nomina que " &
    "se importara en el portal del banco BANCOMER"
        '
        'btnBuscaArchivo
        '
        Me.btnBuscaArchivo.BackColor = System.Drawing.Color.White
        Me.btnBuscaArchivo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnBuscaArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscaArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaArchivo.Image = CType(resources.GetObject("btnBuscaArchivo.Image"), System.Drawing.Image)
        Me.btnBuscaArchivo.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuscaArchivo.Location = New System.Drawing.Point(848, 6)
        Me.btnBuscaArchivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnBuscaArchivo.Name = "btnBuscaArchivo"
        Me.btnBuscaArchivo.Size = New System.Drawing.Size(147, 62)
        Me.btnBuscaArchivo.TabIndex = 424
        Me.btnBuscaArchivo.Text = "&Elegir carpeta"
        Me.btnBuscaArchivo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaArchivo.UseVisualStyleBackColor = False
        '
        'TxtNombreLayout
        '
        Me.TxtNombreLayout.BackColor = System.Drawing.Color.White
        Me.TxtNombreLayout.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtNombreLayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreLayout.Location = New System.Drawing.Point(13, 43)
        Me.TxtNombreLayout.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtNombreLayout.Name = "TxtNombreLayout"
        Me.TxtNombreLayout.ReadOnly = True
        Me.TxtNombreLayout.Size = New System.Drawing.Size(829, 23)
        Me.TxtNombreLayout.TabIndex = 423
        '
        'BtnReporte
        '
        Me.BtnReporte.BackColor = System.Drawing.Color.White
        Me.BtnReporte.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnReporte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReporte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnReporte.Image = CType(resources.GetObject("BtnReporte.Image"), System.Drawing.Image)
        Me.BtnReporte.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnReporte.Location = New System.Drawing.Point(997, 6)
        Me.BtnReporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(147, 62)
        Me.BtnReporte.TabIndex = 82
        Me.BtnReporte.Text = "&Generar layout"
        Me.BtnReporte.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnReporte.UseVisualStyleBackColor = False
        '
        'Dialogo
        '
        Me.Dialogo.DefaultExt = "txt"
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColConsecutivo, Me.ColFolio, Me.ColRFC, Me.ColTipoCuenta, Me.ColNumeroCuenta, Me.ColImporte, Me.ColNombreEmpleado, Me.ColBancoDestino, Me.ColPlaza})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1312, 613)
        Me.Grid.TabIndex = 78
        '
        'ColConsecutivo
        '
        Me.ColConsecutivo.HeaderText = "Cve_Emp"
        Me.ColConsecutivo.Name = "ColConsecutivo"
        Me.ColConsecutivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColConsecutivo.Width = 70
        '
        'ColFolio
        '
        Me.ColFolio.HeaderText = "Folio"
        Me.ColFolio.Name = "ColFolio"
        Me.ColFolio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColRFC
        '
        Me.ColRFC.HeaderText = "RFC"
        Me.ColRFC.Name = "ColRFC"
        Me.ColRFC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColRFC.Width = 120
        '
        'ColTipoCuenta
        '
        Me.ColTipoCuenta.HeaderText = "Tipo"
        Me.ColTipoCuenta.Name = "ColTipoCuenta"
        Me.ColTipoCuenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTipoCuenta.Width = 65
        '
        'ColNumeroCuenta
        '
        Me.ColNumeroCuenta.HeaderText = "Numero_De_Cuenta"
        Me.ColNumeroCuenta.Name = "ColNumeroCuenta"
        Me.ColNumeroCuenta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColNumeroCuenta.Width = 140
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColNombreEmpleado
        '
        Me.ColNombreEmpleado.HeaderText = "Nombre completo del empleado"
        Me.ColNombreEmpleado.Name = "ColNombreEmpleado"
        Me.ColNombreEmpleado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColNombreEmpleado.Width = 400
        '
        'ColBancoDestino
        '
        Me.ColBancoDestino.HeaderText = "BanDes"
        Me.ColBancoDestino.Name = "ColBancoDestino"
        Me.ColBancoDestino.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColBancoDestino.Width = 60
        '
        'ColPlaza
        '
        Me.ColPlaza.HeaderText = "PlaDes"
        Me.ColPlaza.Name = "ColPlaza"
        Me.ColPlaza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColPlaza.Width = 60
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.BtnReporte)
        Me.FrameAcciones.Controls.Add(Me.btnBuscaArchivo)
        Me.FrameAcciones.Controls.Add(Me.TxtNombreLayout)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 617)
        Me.FrameAcciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1312, 73)
        Me.FrameAcciones.TabIndex = 79
        '
        'ErpNominas_Layout_Bancomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ErpNominas_Layout_Bancomer"
        Me.Text = "DISPERSION DE NOMINA BANCOMER"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents BtnReporte As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBuscaArchivo As System.Windows.Forms.Button
    Friend WithEvents TxtNombreLayout As System.Windows.Forms.TextBox
    Friend WithEvents Dialogo As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents FrameAcciones As Panel
    Friend WithEvents ColConsecutivo As DataGridViewTextBoxColumn
    Friend WithEvents ColFolio As DataGridViewTextBoxColumn
    Friend WithEvents ColRFC As DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCuenta As DataGridViewTextBoxColumn
    Friend WithEvents ColNumeroCuenta As DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As DataGridViewTextBoxColumn
    Friend WithEvents ColNombreEmpleado As DataGridViewTextBoxColumn
    Friend WithEvents ColBancoDestino As DataGridViewTextBoxColumn
    Friend WithEvents ColPlaza As DataGridViewTextBoxColumn
End Class
