<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSel_NominaMicrosip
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
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.LblTitulo = New System.Windows.Forms.Label()
        Me.LblDestino = New System.Windows.Forms.Label()
        Me.PanelFiltros = New System.Windows.Forms.Panel()
        Me.LblBuscar = New System.Windows.Forms.Label()
        Me.TxtBuscar = New System.Windows.Forms.TextBox()
        Me.CboEstado = New System.Windows.Forms.ComboBox()
        Me.CboTipo = New System.Windows.Forms.ComboBox()
        Me.CboAntiguedad = New System.Windows.Forms.ComboBox()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.LblConteo = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.PanelPie = New System.Windows.Forms.Panel()
        Me.LblSeleccion = New System.Windows.Forms.Label()
        Me.LblImportes = New System.Windows.Forms.Label()
        Me.LblAviso = New System.Windows.Forms.Label()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.TxtPedido = New System.Windows.Forms.TextBox()
        Me.PanelHeader.SuspendLayout()
        Me.PanelFiltros.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPie.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.PanelHeader.Controls.Add(Me.LblDestino)
        Me.PanelHeader.Controls.Add(Me.LblTitulo)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(1064, 58)
        Me.PanelHeader.TabIndex = 0
        '
        'LblTitulo
        '
        Me.LblTitulo.AutoSize = True
        Me.LblTitulo.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Regular)
        Me.LblTitulo.ForeColor = System.Drawing.Color.White
        Me.LblTitulo.Location = New System.Drawing.Point(18, 12)
        Me.LblTitulo.Name = "LblTitulo"
        Me.LblTitulo.Size = New System.Drawing.Size(220, 25)
        Me.LblTitulo.TabIndex = 0
        Me.LblTitulo.Text = "Nominas de Microsip"
        '
        'LblDestino
        '
        Me.LblDestino.AutoSize = True
        Me.LblDestino.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblDestino.ForeColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.LblDestino.Location = New System.Drawing.Point(20, 37)
        Me.LblDestino.Name = "LblDestino"
        Me.LblDestino.Size = New System.Drawing.Size(0, 15)
        Me.LblDestino.TabIndex = 1
        '
        'PanelFiltros
        '
        Me.PanelFiltros.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.PanelFiltros.Controls.Add(Me.LblConteo)
        Me.PanelFiltros.Controls.Add(Me.CmdRefrescar)
        Me.PanelFiltros.Controls.Add(Me.CboAntiguedad)
        Me.PanelFiltros.Controls.Add(Me.CboTipo)
        Me.PanelFiltros.Controls.Add(Me.CboEstado)
        Me.PanelFiltros.Controls.Add(Me.TxtBuscar)
        Me.PanelFiltros.Controls.Add(Me.LblBuscar)
        Me.PanelFiltros.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelFiltros.Location = New System.Drawing.Point(0, 58)
        Me.PanelFiltros.Name = "PanelFiltros"
        Me.PanelFiltros.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.PanelFiltros.Size = New System.Drawing.Size(1064, 50)
        Me.PanelFiltros.TabIndex = 1
        '
        'LblBuscar
        '
        Me.LblBuscar.AutoSize = True
        Me.LblBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblBuscar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.LblBuscar.Location = New System.Drawing.Point(18, 17)
        Me.LblBuscar.Name = "LblBuscar"
        Me.LblBuscar.Size = New System.Drawing.Size(45, 15)
        Me.LblBuscar.TabIndex = 0
        Me.LblBuscar.Text = "Buscar"
        '
        'TxtBuscar
        '
        Me.TxtBuscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBuscar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.TxtBuscar.Location = New System.Drawing.Point(68, 13)
        Me.TxtBuscar.Name = "TxtBuscar"
        Me.TxtBuscar.Size = New System.Drawing.Size(240, 23)
        Me.TxtBuscar.TabIndex = 1
        '
        'CboEstado
        '
        Me.CboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboEstado.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboEstado.FormattingEnabled = True
        Me.CboEstado.Location = New System.Drawing.Point(324, 13)
        Me.CboEstado.Name = "CboEstado"
        Me.CboEstado.Size = New System.Drawing.Size(165, 23)
        Me.CboEstado.TabIndex = 2
        '
        'CboTipo
        '
        Me.CboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboTipo.FormattingEnabled = True
        Me.CboTipo.Location = New System.Drawing.Point(497, 13)
        Me.CboTipo.Name = "CboTipo"
        Me.CboTipo.Size = New System.Drawing.Size(165, 23)
        Me.CboTipo.TabIndex = 3
        '
        'CboAntiguedad
        '
        Me.CboAntiguedad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboAntiguedad.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CboAntiguedad.FormattingEnabled = True
        Me.CboAntiguedad.Location = New System.Drawing.Point(670, 13)
        Me.CboAntiguedad.Name = "CboAntiguedad"
        Me.CboAntiguedad.Size = New System.Drawing.Size(150, 23)
        Me.CboAntiguedad.TabIndex = 4
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CmdRefrescar.Location = New System.Drawing.Point(828, 12)
        Me.CmdRefrescar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(90, 25)
        Me.CmdRefrescar.TabIndex = 5
        Me.CmdRefrescar.Text = "Refrescar"
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'LblConteo
        '
        Me.LblConteo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblConteo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(135, Byte), Integer))
        Me.LblConteo.Location = New System.Drawing.Point(924, 17)
        Me.LblConteo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.LblConteo.Name = "LblConteo"
        Me.LblConteo.Size = New System.Drawing.Size(126, 15)
        Me.LblConteo.TabIndex = 6
        Me.LblConteo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.AutoGenerateColumns = False
        Me.Grid.BackgroundColor = System.Drawing.Color.White
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Grid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.Grid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Grid.ColumnHeadersHeight = 34
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.EnableHeadersVisualStyles = False
        Me.Grid.Location = New System.Drawing.Point(0, 108)
        Me.Grid.MultiSelect = False
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowTemplate.Height = 26
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1064, 428)
        Me.Grid.TabIndex = 2
        '
        'PanelPie
        '
        Me.PanelPie.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.PanelPie.Controls.Add(Me.TxtPedido)
        Me.PanelPie.Controls.Add(Me.CmdCancela)
        Me.PanelPie.Controls.Add(Me.CmdAceptar)
        Me.PanelPie.Controls.Add(Me.LblAviso)
        Me.PanelPie.Controls.Add(Me.LblImportes)
        Me.PanelPie.Controls.Add(Me.LblSeleccion)
        Me.PanelPie.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelPie.Location = New System.Drawing.Point(0, 536)
        Me.PanelPie.Name = "PanelPie"
        Me.PanelPie.Size = New System.Drawing.Size(1064, 96)
        Me.PanelPie.TabIndex = 3
        '
        'LblSeleccion
        '
        Me.LblSeleccion.AutoSize = True
        Me.LblSeleccion.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.LblSeleccion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.LblSeleccion.Location = New System.Drawing.Point(18, 14)
        Me.LblSeleccion.Name = "LblSeleccion"
        Me.LblSeleccion.Size = New System.Drawing.Size(0, 20)
        Me.LblSeleccion.TabIndex = 0
        '
        'LblImportes
        '
        Me.LblImportes.AutoSize = True
        Me.LblImportes.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.LblImportes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.LblImportes.Location = New System.Drawing.Point(20, 40)
        Me.LblImportes.Name = "LblImportes"
        Me.LblImportes.Size = New System.Drawing.Size(0, 15)
        Me.LblImportes.TabIndex = 1
        '
        'LblAviso
        '
        Me.LblAviso.AutoSize = True
        Me.LblAviso.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblAviso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(34, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.LblAviso.Location = New System.Drawing.Point(20, 63)
        Me.LblAviso.Name = "LblAviso"
        Me.LblAviso.Size = New System.Drawing.Size(0, 15)
        Me.LblAviso.TabIndex = 2
        '
        'CmdAceptar
        '
        Me.CmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.CmdAceptar.Enabled = False
        Me.CmdAceptar.FlatAppearance.BorderSize = 0
        Me.CmdAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptar.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmdAceptar.ForeColor = System.Drawing.Color.White
        Me.CmdAceptar.Location = New System.Drawing.Point(772, 30)
        Me.CmdAceptar.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(180, 38)
        Me.CmdAceptar.TabIndex = 3
        Me.CmdAceptar.Text = "Aplicar a la orden"
        Me.CmdAceptar.UseVisualStyleBackColor = False
        '
        'CmdCancela
        '
        Me.CmdCancela.BackColor = System.Drawing.Color.White
        Me.CmdCancela.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.CmdCancela.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancela.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.CmdCancela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.CmdCancela.Location = New System.Drawing.Point(962, 30)
        Me.CmdCancela.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(90, 38)
        Me.CmdCancela.TabIndex = 4
        Me.CmdCancela.Text = "Cancelar"
        Me.CmdCancela.UseVisualStyleBackColor = False
        '
        'TxtPedido
        '
        Me.TxtPedido.Location = New System.Drawing.Point(600, 8)
        Me.TxtPedido.Name = "TxtPedido"
        Me.TxtPedido.Size = New System.Drawing.Size(100, 22)
        Me.TxtPedido.TabIndex = 5
        Me.TxtPedido.Visible = False
        '
        'frmSel_NominaMicrosip
        '
        Me.AcceptButton = Me.CmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.CmdCancela
        Me.ClientSize = New System.Drawing.Size(1064, 632)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.PanelPie)
        Me.Controls.Add(Me.PanelFiltros)
        Me.Controls.Add(Me.PanelHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MinimumSize = New System.Drawing.Size(940, 560)
        Me.MaximizeBox = True
        Me.MinimizeBox = False
        Me.Name = "frmSel_NominaMicrosip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nominas de Microsip"
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        Me.PanelFiltros.ResumeLayout(False)
        Me.PanelFiltros.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPie.ResumeLayout(False)
        Me.PanelPie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents LblTitulo As System.Windows.Forms.Label
    Friend WithEvents LblDestino As System.Windows.Forms.Label
    Friend WithEvents PanelFiltros As System.Windows.Forms.Panel
    Friend WithEvents LblBuscar As System.Windows.Forms.Label
    Friend WithEvents TxtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents CboEstado As System.Windows.Forms.ComboBox
    Friend WithEvents CboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents CboAntiguedad As System.Windows.Forms.ComboBox
    Friend WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents LblConteo As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents PanelPie As System.Windows.Forms.Panel
    Friend WithEvents LblSeleccion As System.Windows.Forms.Label
    Friend WithEvents LblImportes As System.Windows.Forms.Label
    Friend WithEvents LblAviso As System.Windows.Forms.Label
    Friend WithEvents CmdAceptar As System.Windows.Forms.Button
    Friend WithEvents CmdCancela As System.Windows.Forms.Button
    Public WithEvents TxtPedido As System.Windows.Forms.TextBox

End Class
