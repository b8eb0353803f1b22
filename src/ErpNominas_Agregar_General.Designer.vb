<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Agregar_General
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Agregar_General))
        Me.GridAsistencias = New System.Windows.Forms.DataGridView()
        Me.ColBorrar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColId_Sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtNombreDepartamentoAsistencias = New System.Windows.Forms.TextBox()
        Me.LblDPAsist = New System.Windows.Forms.Label()
        Me.LblDTAsist = New System.Windows.Forms.Label()
        Me.LblDRAsist = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtDiasRestAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtDiasPagAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtDiasTomAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtCargoAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtDepartamentoAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtEstatusAsistencias = New System.Windows.Forms.TextBox()
        Me.TxtTipoEmpleadoAsistencias = New System.Windows.Forms.TextBox()
        Me.ChkSabado = New System.Windows.Forms.CheckBox()
        Me.ChkViernes = New System.Windows.Forms.CheckBox()
        Me.DpFechaAsistencias = New System.Windows.Forms.DateTimePicker()
        Me.CmdCancelarAsistencias = New System.Windows.Forms.Button()
        Me.CmdAceptarAsistencias = New System.Windows.Forms.Button()
        Me.TxtNombreEmpleadoAsistencias = New System.Windows.Forms.TextBox()
        Me.CmdBuscaEmpleadoAsistencias = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbTipoMovtoAsistencias = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCodEmpleadoAsistencias = New System.Windows.Forms.TextBox()
        Me.CmbPeriodosVacacionesAsistencias = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkFest = New System.Windows.Forms.CheckBox()
        Me.ChkDomi = New System.Windows.Forms.CheckBox()
        Me.ChkAnti = New System.Windows.Forms.CheckBox()
        Me.ChkVaca = New System.Windows.Forms.CheckBox()
        Me.ChkAsist = New System.Windows.Forms.CheckBox()
        Me.TxtCodEmpleadoConsulta = New System.Windows.Forms.TextBox()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.ChkFalta = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_superior = New System.Windows.Forms.Panel()
        CType(Me.GridAsistencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_inferior.SuspendLayout()
        Me.Panel_superior.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridAsistencias
        '
        Me.GridAsistencias.AllowUserToAddRows = False
        Me.GridAsistencias.AllowUserToDeleteRows = False
        Me.GridAsistencias.BackgroundColor = System.Drawing.Color.White
        Me.GridAsistencias.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GridAsistencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridAsistencias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColBorrar, Me.ColFecha, Me.ColEmpleado, Me.ColNombre, Me.ColHora, Me.ColDepto, Me.ColNombreDepartamento, Me.ColMovto, Me.ColId_Empresa, Me.ColId_Sucursal})
        Me.GridAsistencias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAsistencias.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridAsistencias.Location = New System.Drawing.Point(0, 110)
        Me.GridAsistencias.Name = "GridAsistencias"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridAsistencias.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridAsistencias.RowHeadersWidth = 25
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridAsistencias.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.GridAsistencias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridAsistencias.Size = New System.Drawing.Size(1104, 351)
        Me.GridAsistencias.StandardTab = True
        Me.GridAsistencias.TabIndex = 20
        '
        'ColBorrar
        '
        Me.ColBorrar.Frozen = True
        Me.ColBorrar.HeaderText = "Borrar"
        Me.ColBorrar.Name = "ColBorrar"
        Me.ColBorrar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBorrar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColBorrar.Width = 65
        '
        'ColFecha
        '
        Me.ColFecha.Frozen = True
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 90
        '
        'ColEmpleado
        '
        Me.ColEmpleado.Frozen = True
        Me.ColEmpleado.HeaderText = "Clave_empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.ReadOnly = True
        Me.ColEmpleado.Width = 90
        '
        'ColNombre
        '
        Me.ColNombre.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 160
        '
        'ColHora
        '
        Me.ColHora.HeaderText = "Hora"
        Me.ColHora.Name = "ColHora"
        Me.ColHora.Width = 70
        '
        'ColDepto
        '
        Me.ColDepto.HeaderText = "Depto"
        Me.ColDepto.Name = "ColDepto"
        Me.ColDepto.Width = 50
        '
        'ColNombreDepartamento
        '
        Me.ColNombreDepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreDepartamento.HeaderText = "Nombre del departamento"
        Me.ColNombreDepartamento.Name = "ColNombreDepartamento"
        Me.ColNombreDepartamento.Width = 184
        '
        'ColMovto
        '
        Me.ColMovto.HeaderText = "Movto"
        Me.ColMovto.Name = "ColMovto"
        Me.ColMovto.Width = 50
        '
        'ColId_Empresa
        '
        Me.ColId_Empresa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Empresa.HeaderText = "Id_Empresa"
        Me.ColId_Empresa.Name = "ColId_Empresa"
        Me.ColId_Empresa.Width = 112
        '
        'ColId_Sucursal
        '
        Me.ColId_Sucursal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColId_Sucursal.HeaderText = "Id_Sucursal"
        Me.ColId_Sucursal.Name = "ColId_Sucursal"
        Me.ColId_Sucursal.Width = 111
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(297, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(330, 17)
        Me.Label5.TabIndex = 181
        Me.Label5.Text = "Nombre completo del departamento                       :"
        '
        'TxtNombreDepartamentoAsistencias
        '
        Me.TxtNombreDepartamentoAsistencias.AcceptsReturn = True
        Me.TxtNombreDepartamentoAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtNombreDepartamentoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreDepartamentoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreDepartamentoAsistencias.Enabled = False
        Me.TxtNombreDepartamentoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreDepartamentoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreDepartamentoAsistencias.Location = New System.Drawing.Point(294, 84)
        Me.TxtNombreDepartamentoAsistencias.MaxLength = 100
        Me.TxtNombreDepartamentoAsistencias.Name = "TxtNombreDepartamentoAsistencias"
        Me.TxtNombreDepartamentoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreDepartamentoAsistencias.Size = New System.Drawing.Size(253, 23)
        Me.TxtNombreDepartamentoAsistencias.TabIndex = 10
        Me.TxtNombreDepartamentoAsistencias.TabStop = False
        '
        'LblDPAsist
        '
        Me.LblDPAsist.AutoSize = True
        Me.LblDPAsist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDPAsist.Location = New System.Drawing.Point(685, 67)
        Me.LblDPAsist.Name = "LblDPAsist"
        Me.LblDPAsist.Size = New System.Drawing.Size(27, 17)
        Me.LblDPAsist.TabIndex = 179
        Me.LblDPAsist.Text = "DP"
        '
        'LblDTAsist
        '
        Me.LblDTAsist.AutoSize = True
        Me.LblDTAsist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDTAsist.Location = New System.Drawing.Point(646, 67)
        Me.LblDTAsist.Name = "LblDTAsist"
        Me.LblDTAsist.Size = New System.Drawing.Size(27, 17)
        Me.LblDTAsist.TabIndex = 178
        Me.LblDTAsist.Text = "DT"
        '
        'LblDRAsist
        '
        Me.LblDRAsist.AutoSize = True
        Me.LblDRAsist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDRAsist.Location = New System.Drawing.Point(721, 67)
        Me.LblDRAsist.Name = "LblDRAsist"
        Me.LblDRAsist.Size = New System.Drawing.Size(28, 17)
        Me.LblDRAsist.TabIndex = 177
        Me.LblDRAsist.Text = "DR"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 17)
        Me.Label12.TabIndex = 176
        Me.Label12.Text = "Estatus "
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(551, 34)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(114, 17)
        Me.Label26.TabIndex = 175
        Me.Label26.Text = "Tipo empleado  :"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(127, 67)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(142, 17)
        Me.Label27.TabIndex = 174
        Me.Label27.Text = "Puesto actual           :"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(244, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 17)
        Me.Label28.TabIndex = 173
        Me.Label28.Text = "Depto :"
        '
        'txtDiasRestAsistencias
        '
        Me.txtDiasRestAsistencias.AcceptsReturn = True
        Me.txtDiasRestAsistencias.BackColor = System.Drawing.Color.White
        Me.txtDiasRestAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDiasRestAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiasRestAsistencias.Enabled = False
        Me.txtDiasRestAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiasRestAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiasRestAsistencias.Location = New System.Drawing.Point(715, 84)
        Me.txtDiasRestAsistencias.MaxLength = 100
        Me.txtDiasRestAsistencias.Name = "txtDiasRestAsistencias"
        Me.txtDiasRestAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiasRestAsistencias.Size = New System.Drawing.Size(35, 23)
        Me.txtDiasRestAsistencias.TabIndex = 17
        Me.txtDiasRestAsistencias.TabStop = False
        Me.txtDiasRestAsistencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDiasRestAsistencias.Visible = False
        '
        'TxtDiasPagAsistencias
        '
        Me.TxtDiasPagAsistencias.AcceptsReturn = True
        Me.TxtDiasPagAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtDiasPagAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDiasPagAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDiasPagAsistencias.Enabled = False
        Me.TxtDiasPagAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasPagAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDiasPagAsistencias.Location = New System.Drawing.Point(677, 84)
        Me.TxtDiasPagAsistencias.MaxLength = 100
        Me.TxtDiasPagAsistencias.Name = "TxtDiasPagAsistencias"
        Me.TxtDiasPagAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDiasPagAsistencias.Size = New System.Drawing.Size(36, 23)
        Me.TxtDiasPagAsistencias.TabIndex = 16
        Me.TxtDiasPagAsistencias.TabStop = False
        Me.TxtDiasPagAsistencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDiasPagAsistencias.Visible = False
        '
        'TxtDiasTomAsistencias
        '
        Me.TxtDiasTomAsistencias.AcceptsReturn = True
        Me.TxtDiasTomAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtDiasTomAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDiasTomAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDiasTomAsistencias.Enabled = False
        Me.TxtDiasTomAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasTomAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDiasTomAsistencias.Location = New System.Drawing.Point(640, 84)
        Me.TxtDiasTomAsistencias.MaxLength = 100
        Me.TxtDiasTomAsistencias.Name = "TxtDiasTomAsistencias"
        Me.TxtDiasTomAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDiasTomAsistencias.Size = New System.Drawing.Size(35, 23)
        Me.TxtDiasTomAsistencias.TabIndex = 15
        Me.TxtDiasTomAsistencias.TabStop = False
        Me.TxtDiasTomAsistencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDiasTomAsistencias.Visible = False
        '
        'TxtCargoAsistencias
        '
        Me.TxtCargoAsistencias.AcceptsReturn = True
        Me.TxtCargoAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtCargoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCargoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCargoAsistencias.Enabled = False
        Me.TxtCargoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCargoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCargoAsistencias.Location = New System.Drawing.Point(123, 84)
        Me.TxtCargoAsistencias.MaxLength = 100
        Me.TxtCargoAsistencias.Name = "TxtCargoAsistencias"
        Me.TxtCargoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCargoAsistencias.Size = New System.Drawing.Size(115, 23)
        Me.TxtCargoAsistencias.TabIndex = 12
        Me.TxtCargoAsistencias.TabStop = False
        '
        'TxtDepartamentoAsistencias
        '
        Me.TxtDepartamentoAsistencias.AcceptsReturn = True
        Me.TxtDepartamentoAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtDepartamentoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamentoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamentoAsistencias.Enabled = False
        Me.TxtDepartamentoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamentoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamentoAsistencias.Location = New System.Drawing.Point(241, 84)
        Me.TxtDepartamentoAsistencias.MaxLength = 100
        Me.TxtDepartamentoAsistencias.Name = "TxtDepartamentoAsistencias"
        Me.TxtDepartamentoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamentoAsistencias.Size = New System.Drawing.Size(50, 23)
        Me.TxtDepartamentoAsistencias.TabIndex = 9
        Me.TxtDepartamentoAsistencias.TabStop = False
        '
        'TxtEstatusAsistencias
        '
        Me.TxtEstatusAsistencias.AcceptsReturn = True
        Me.TxtEstatusAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtEstatusAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatusAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatusAsistencias.Enabled = False
        Me.TxtEstatusAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatusAsistencias.Location = New System.Drawing.Point(665, 30)
        Me.TxtEstatusAsistencias.MaxLength = 100
        Me.TxtEstatusAsistencias.Name = "TxtEstatusAsistencias"
        Me.TxtEstatusAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatusAsistencias.Size = New System.Drawing.Size(110, 24)
        Me.TxtEstatusAsistencias.TabIndex = 5
        Me.TxtEstatusAsistencias.TabStop = False
        '
        'TxtTipoEmpleadoAsistencias
        '
        Me.TxtTipoEmpleadoAsistencias.AcceptsReturn = True
        Me.TxtTipoEmpleadoAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtTipoEmpleadoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTipoEmpleadoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTipoEmpleadoAsistencias.Enabled = False
        Me.TxtTipoEmpleadoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTipoEmpleadoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTipoEmpleadoAsistencias.Location = New System.Drawing.Point(10, 84)
        Me.TxtTipoEmpleadoAsistencias.MaxLength = 100
        Me.TxtTipoEmpleadoAsistencias.Name = "TxtTipoEmpleadoAsistencias"
        Me.TxtTipoEmpleadoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTipoEmpleadoAsistencias.Size = New System.Drawing.Size(110, 23)
        Me.TxtTipoEmpleadoAsistencias.TabIndex = 11
        Me.TxtTipoEmpleadoAsistencias.TabStop = False
        '
        'ChkSabado
        '
        Me.ChkSabado.AutoSize = True
        Me.ChkSabado.Enabled = False
        Me.ChkSabado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSabado.Location = New System.Drawing.Point(563, 86)
        Me.ChkSabado.Name = "ChkSabado"
        Me.ChkSabado.Size = New System.Drawing.Size(79, 21)
        Me.ChkSabado.TabIndex = 14
        Me.ChkSabado.Text = "Sabado"
        Me.ChkSabado.UseVisualStyleBackColor = True
        '
        'ChkViernes
        '
        Me.ChkViernes.AutoSize = True
        Me.ChkViernes.Enabled = False
        Me.ChkViernes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkViernes.Location = New System.Drawing.Point(563, 62)
        Me.ChkViernes.Name = "ChkViernes"
        Me.ChkViernes.Size = New System.Drawing.Size(78, 21)
        Me.ChkViernes.TabIndex = 13
        Me.ChkViernes.Text = "Viernes"
        Me.ChkViernes.UseVisualStyleBackColor = True
        '
        'DpFechaAsistencias
        '
        Me.DpFechaAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaAsistencias.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaAsistencias.Location = New System.Drawing.Point(815, 33)
        Me.DpFechaAsistencias.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DpFechaAsistencias.Name = "DpFechaAsistencias"
        Me.DpFechaAsistencias.Size = New System.Drawing.Size(110, 23)
        Me.DpFechaAsistencias.TabIndex = 6
        '
        'CmdCancelarAsistencias
        '
        Me.CmdCancelarAsistencias.BackColor = System.Drawing.Color.White
        Me.CmdCancelarAsistencias.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdCancelarAsistencias.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdCancelarAsistencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdCancelarAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCancelarAsistencias.ForeColor = System.Drawing.Color.Black
        Me.CmdCancelarAsistencias.Image = CType(resources.GetObject("CmdCancelarAsistencias.Image"), System.Drawing.Image)
        Me.CmdCancelarAsistencias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdCancelarAsistencias.Location = New System.Drawing.Point(954, 57)
        Me.CmdCancelarAsistencias.Name = "CmdCancelarAsistencias"
        Me.CmdCancelarAsistencias.Size = New System.Drawing.Size(110, 50)
        Me.CmdCancelarAsistencias.TabIndex = 19
        Me.CmdCancelarAsistencias.Text = "Cancelar"
        Me.CmdCancelarAsistencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCancelarAsistencias.UseVisualStyleBackColor = False
        '
        'CmdAceptarAsistencias
        '
        Me.CmdAceptarAsistencias.BackColor = System.Drawing.Color.White
        Me.CmdAceptarAsistencias.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdAceptarAsistencias.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdAceptarAsistencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAceptarAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAceptarAsistencias.ForeColor = System.Drawing.Color.Black
        Me.CmdAceptarAsistencias.Image = CType(resources.GetObject("CmdAceptarAsistencias.Image"), System.Drawing.Image)
        Me.CmdAceptarAsistencias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdAceptarAsistencias.Location = New System.Drawing.Point(841, 57)
        Me.CmdAceptarAsistencias.Name = "CmdAceptarAsistencias"
        Me.CmdAceptarAsistencias.Size = New System.Drawing.Size(110, 50)
        Me.CmdAceptarAsistencias.TabIndex = 18
        Me.CmdAceptarAsistencias.Text = "Aceptar"
        Me.CmdAceptarAsistencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdAceptarAsistencias.UseVisualStyleBackColor = False
        '
        'TxtNombreEmpleadoAsistencias
        '
        Me.TxtNombreEmpleadoAsistencias.AcceptsReturn = True
        Me.TxtNombreEmpleadoAsistencias.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleadoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoAsistencias.Enabled = False
        Me.TxtNombreEmpleadoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoAsistencias.Location = New System.Drawing.Point(241, 30)
        Me.TxtNombreEmpleadoAsistencias.MaxLength = 100
        Me.TxtNombreEmpleadoAsistencias.Name = "TxtNombreEmpleadoAsistencias"
        Me.TxtNombreEmpleadoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoAsistencias.Size = New System.Drawing.Size(306, 24)
        Me.TxtNombreEmpleadoAsistencias.TabIndex = 4
        '
        'CmdBuscaEmpleadoAsistencias
        '
        Me.CmdBuscaEmpleadoAsistencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBuscaEmpleadoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBuscaEmpleadoAsistencias.Image = CType(resources.GetObject("CmdBuscaEmpleadoAsistencias.Image"), System.Drawing.Image)
        Me.CmdBuscaEmpleadoAsistencias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdBuscaEmpleadoAsistencias.Location = New System.Drawing.Point(123, 29)
        Me.CmdBuscaEmpleadoAsistencias.Name = "CmdBuscaEmpleadoAsistencias"
        Me.CmdBuscaEmpleadoAsistencias.Size = New System.Drawing.Size(115, 26)
        Me.CmdBuscaEmpleadoAsistencias.TabIndex = 3
        Me.CmdBuscaEmpleadoAsistencias.Text = "Buscar empleado"
        Me.CmdBuscaEmpleadoAsistencias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdBuscaEmpleadoAsistencias.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(957, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(139, 17)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Tipo de movimiento :"
        '
        'CmbTipoMovtoAsistencias
        '
        Me.CmbTipoMovtoAsistencias.BackColor = System.Drawing.Color.LightBlue
        Me.CmbTipoMovtoAsistencias.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbTipoMovtoAsistencias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTipoMovtoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbTipoMovtoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbTipoMovtoAsistencias.Items.AddRange(New Object() {"Asist", "Vaca", "Anti", "Domi", "Fest"})
        Me.CmbTipoMovtoAsistencias.Location = New System.Drawing.Point(954, 33)
        Me.CmbTipoMovtoAsistencias.Name = "CmbTipoMovtoAsistencias"
        Me.CmbTipoMovtoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbTipoMovtoAsistencias.Size = New System.Drawing.Size(110, 25)
        Me.CmbTipoMovtoAsistencias.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(817, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 17)
        Me.Label6.TabIndex = 141
        Me.Label6.Text = "Fecha de registro    :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(137, 17)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Clave de empleado :"
        '
        'TxtCodEmpleadoAsistencias
        '
        Me.TxtCodEmpleadoAsistencias.AcceptsReturn = True
        Me.TxtCodEmpleadoAsistencias.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoAsistencias.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoAsistencias.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoAsistencias.Location = New System.Drawing.Point(10, 30)
        Me.TxtCodEmpleadoAsistencias.MaxLength = 100
        Me.TxtCodEmpleadoAsistencias.Name = "TxtCodEmpleadoAsistencias"
        Me.TxtCodEmpleadoAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoAsistencias.Size = New System.Drawing.Size(110, 23)
        Me.TxtCodEmpleadoAsistencias.TabIndex = 2
        Me.TxtCodEmpleadoAsistencias.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbPeriodosVacacionesAsistencias
        '
        Me.CmbPeriodosVacacionesAsistencias.BackColor = System.Drawing.Color.LightBlue
        Me.CmbPeriodosVacacionesAsistencias.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbPeriodosVacacionesAsistencias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPeriodosVacacionesAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPeriodosVacacionesAsistencias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPeriodosVacacionesAsistencias.Location = New System.Drawing.Point(146, 3)
        Me.CmbPeriodosVacacionesAsistencias.Name = "CmbPeriodosVacacionesAsistencias"
        Me.CmbPeriodosVacacionesAsistencias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbPeriodosVacacionesAsistencias.Size = New System.Drawing.Size(604, 25)
        Me.CmbPeriodosVacacionesAsistencias.TabIndex = 8
        Me.CmbPeriodosVacacionesAsistencias.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(450, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(127, 17)
        Me.Label3.TabIndex = 488
        Me.Label3.Text = "Filtro general        :"
        '
        'ChkFest
        '
        Me.ChkFest.AutoSize = True
        Me.ChkFest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFest.Location = New System.Drawing.Point(815, 4)
        Me.ChkFest.Name = "ChkFest"
        Me.ChkFest.Size = New System.Drawing.Size(57, 21)
        Me.ChkFest.TabIndex = 35
        Me.ChkFest.Text = "Fest"
        Me.ChkFest.UseVisualStyleBackColor = True
        '
        'ChkDomi
        '
        Me.ChkDomi.AutoSize = True
        Me.ChkDomi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDomi.Location = New System.Drawing.Point(757, 4)
        Me.ChkDomi.Name = "ChkDomi"
        Me.ChkDomi.Size = New System.Drawing.Size(62, 21)
        Me.ChkDomi.TabIndex = 34
        Me.ChkDomi.Text = "Domi"
        Me.ChkDomi.UseVisualStyleBackColor = True
        '
        'ChkAnti
        '
        Me.ChkAnti.AutoSize = True
        Me.ChkAnti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAnti.Location = New System.Drawing.Point(703, 4)
        Me.ChkAnti.Name = "ChkAnti"
        Me.ChkAnti.Size = New System.Drawing.Size(54, 21)
        Me.ChkAnti.TabIndex = 33
        Me.ChkAnti.Text = "Anti"
        Me.ChkAnti.UseVisualStyleBackColor = True
        '
        'ChkVaca
        '
        Me.ChkVaca.AutoSize = True
        Me.ChkVaca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkVaca.Location = New System.Drawing.Point(868, 4)
        Me.ChkVaca.Name = "ChkVaca"
        Me.ChkVaca.Size = New System.Drawing.Size(62, 21)
        Me.ChkVaca.TabIndex = 36
        Me.ChkVaca.Text = "Vaca"
        Me.ChkVaca.UseVisualStyleBackColor = True
        '
        'ChkAsist
        '
        Me.ChkAsist.AutoSize = True
        Me.ChkAsist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAsist.Location = New System.Drawing.Point(644, 4)
        Me.ChkAsist.Name = "ChkAsist"
        Me.ChkAsist.Size = New System.Drawing.Size(60, 21)
        Me.ChkAsist.TabIndex = 32
        Me.ChkAsist.Text = "Asist"
        Me.ChkAsist.UseVisualStyleBackColor = True
        '
        'TxtCodEmpleadoConsulta
        '
        Me.TxtCodEmpleadoConsulta.AcceptsReturn = True
        Me.TxtCodEmpleadoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoConsulta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoConsulta.Location = New System.Drawing.Point(447, 53)
        Me.TxtCodEmpleadoConsulta.MaxLength = 100
        Me.TxtCodEmpleadoConsulta.Name = "TxtCodEmpleadoConsulta"
        Me.TxtCodEmpleadoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoConsulta.Size = New System.Drawing.Size(100, 23)
        Me.TxtCodEmpleadoConsulta.TabIndex = 29
        Me.TxtCodEmpleadoConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(640, 53)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(110, 23)
        Me.DpFechaFinConsulta.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(551, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 17)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Fecha final        :"
        '
        'DpFechaIniConsulta
        '
        Me.DpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniConsulta.Location = New System.Drawing.Point(640, 28)
        Me.DpFechaIniConsulta.Name = "DpFechaIniConsulta"
        Me.DpFechaIniConsulta.Size = New System.Drawing.Size(110, 23)
        Me.DpFechaIniConsulta.TabIndex = 30
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 78)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1102, 20)
        Me.Barra.TabIndex = 37
        '
        'CmdRefrescar
        '
        Me.CmdRefrescar.BackColor = System.Drawing.Color.White
        Me.CmdRefrescar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdRefrescar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdRefrescar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefrescar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefrescar.Image = CType(resources.GetObject("CmdRefrescar.Image"), System.Drawing.Image)
        Me.CmdRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdRefrescar.Location = New System.Drawing.Point(753, 25)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(110, 50)
        Me.CmdRefrescar.TabIndex = 38
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(77, 53)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(161, 25)
        Me.CboTipoConsulta.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(40, 17)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Tipo:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(550, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 17)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Fecha inicial      :"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(241, 6)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(204, 72)
        Me.LstDeptos.TabIndex = 28
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BackColor = System.Drawing.Color.White
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.ChkFalta)
        Me.Panel_inferior.Controls.Add(Me.ChkVaca)
        Me.Panel_inferior.Controls.Add(Me.DpFechaIniConsulta)
        Me.Panel_inferior.Controls.Add(Me.DpFechaFinConsulta)
        Me.Panel_inferior.Controls.Add(Me.Label9)
        Me.Panel_inferior.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.ChkFest)
        Me.Panel_inferior.Controls.Add(Me.Label8)
        Me.Panel_inferior.Controls.Add(Me.ChkDomi)
        Me.Panel_inferior.Controls.Add(Me.Label10)
        Me.Panel_inferior.Controls.Add(Me.ChkAnti)
        Me.Panel_inferior.Controls.Add(Me.CboTipoConsulta)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.ChkAsist)
        Me.Panel_inferior.Controls.Add(Me.Label7)
        Me.Panel_inferior.Controls.Add(Me.TxtCodEmpleadoConsulta)
        Me.Panel_inferior.Controls.Add(Me.LstDeptos)
        Me.Panel_inferior.Controls.Add(Me.Label2)
        Me.Panel_inferior.Controls.Add(Me.Label3)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 461)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1104, 100)
        Me.Panel_inferior.TabIndex = 22
        '
        'ChkFalta
        '
        Me.ChkFalta.AutoSize = True
        Me.ChkFalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFalta.Location = New System.Drawing.Point(928, 4)
        Me.ChkFalta.Name = "ChkFalta"
        Me.ChkFalta.Size = New System.Drawing.Size(61, 21)
        Me.ChkFalta.TabIndex = 37
        Me.ChkFalta.Text = "Falta"
        Me.ChkFalta.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(450, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(249, 17)
        Me.Label9.TabIndex = 569
        Me.Label9.Text = "Marca los movimientos a consultar     :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.FormattingEnabled = True
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODAS"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(77, 29)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(161, 25)
        Me.CmbId_SucursalConsulta.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 17)
        Me.Label2.TabIndex = 568
        Me.Label2.Text = "Sucursal    :"
        '
        'Panel_superior
        '
        Me.Panel_superior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_superior.Controls.Add(Me.CmbPeriodosVacacionesAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtNombreDepartamentoAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtCodEmpleadoAsistencias)
        Me.Panel_superior.Controls.Add(Me.LblDPAsist)
        Me.Panel_superior.Controls.Add(Me.Label4)
        Me.Panel_superior.Controls.Add(Me.LblDTAsist)
        Me.Panel_superior.Controls.Add(Me.Label6)
        Me.Panel_superior.Controls.Add(Me.LblDRAsist)
        Me.Panel_superior.Controls.Add(Me.CmbTipoMovtoAsistencias)
        Me.Panel_superior.Controls.Add(Me.Label12)
        Me.Panel_superior.Controls.Add(Me.Label1)
        Me.Panel_superior.Controls.Add(Me.Label26)
        Me.Panel_superior.Controls.Add(Me.CmdBuscaEmpleadoAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtNombreEmpleadoAsistencias)
        Me.Panel_superior.Controls.Add(Me.Label28)
        Me.Panel_superior.Controls.Add(Me.CmdAceptarAsistencias)
        Me.Panel_superior.Controls.Add(Me.txtDiasRestAsistencias)
        Me.Panel_superior.Controls.Add(Me.CmdCancelarAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtDiasPagAsistencias)
        Me.Panel_superior.Controls.Add(Me.DpFechaAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtDiasTomAsistencias)
        Me.Panel_superior.Controls.Add(Me.ChkViernes)
        Me.Panel_superior.Controls.Add(Me.TxtCargoAsistencias)
        Me.Panel_superior.Controls.Add(Me.ChkSabado)
        Me.Panel_superior.Controls.Add(Me.TxtDepartamentoAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtTipoEmpleadoAsistencias)
        Me.Panel_superior.Controls.Add(Me.TxtEstatusAsistencias)
        Me.Panel_superior.Controls.Add(Me.Label5)
        Me.Panel_superior.Controls.Add(Me.Label27)
        Me.Panel_superior.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_superior.Location = New System.Drawing.Point(0, 0)
        Me.Panel_superior.Name = "Panel_superior"
        Me.Panel_superior.Size = New System.Drawing.Size(1104, 110)
        Me.Panel_superior.TabIndex = 23
        '
        'ErpNominas_Agregar_General
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1104, 561)
        Me.Controls.Add(Me.GridAsistencias)
        Me.Controls.Add(Me.Panel_superior)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Agregar_General"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "REGISTRO MANUAL DE ASISTENCIAS"
        CType(Me.GridAsistencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_inferior.ResumeLayout(False)
        Me.Panel_inferior.PerformLayout()
        Me.Panel_superior.ResumeLayout(False)
        Me.Panel_superior.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridAsistencias As System.Windows.Forms.DataGridView
    Public WithEvents TxtCodEmpleadoConsulta As System.Windows.Forms.TextBox
    Friend WithEvents DpFechaFinConsulta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DpFechaIniConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Public WithEvents CboTipoConsulta As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LstDeptos As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtDiasRestAsistencias As System.Windows.Forms.TextBox
    Public WithEvents TxtDiasPagAsistencias As System.Windows.Forms.TextBox
    Public WithEvents TxtDiasTomAsistencias As System.Windows.Forms.TextBox
    Public WithEvents CmbPeriodosVacacionesAsistencias As System.Windows.Forms.ComboBox
    Public WithEvents TxtCargoAsistencias As System.Windows.Forms.TextBox
    Public WithEvents TxtDepartamentoAsistencias As System.Windows.Forms.TextBox
    Public WithEvents TxtEstatusAsistencias As System.Windows.Forms.TextBox
    Public WithEvents TxtTipoEmpleadoAsistencias As System.Windows.Forms.TextBox
    Friend WithEvents ChkSabado As System.Windows.Forms.CheckBox
    Friend WithEvents ChkViernes As System.Windows.Forms.CheckBox
    Friend WithEvents DpFechaAsistencias As System.Windows.Forms.DateTimePicker
    Private WithEvents CmdCancelarAsistencias As System.Windows.Forms.Button
    Private WithEvents CmdAceptarAsistencias As System.Windows.Forms.Button
    Public WithEvents TxtNombreEmpleadoAsistencias As System.Windows.Forms.TextBox
    Friend WithEvents CmdBuscaEmpleadoAsistencias As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CmbTipoMovtoAsistencias As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents TxtCodEmpleadoAsistencias As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ChkFest As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDomi As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAnti As System.Windows.Forms.CheckBox
    Friend WithEvents ChkVaca As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAsist As System.Windows.Forms.CheckBox
    Friend WithEvents LblDPAsist As System.Windows.Forms.Label
    Friend WithEvents LblDTAsist As System.Windows.Forms.Label
    Friend WithEvents LblDRAsist As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents TxtNombreDepartamentoAsistencias As System.Windows.Forms.TextBox
    Friend WithEvents Panel_inferior As System.Windows.Forms.Panel
    Friend WithEvents Panel_superior As System.Windows.Forms.Panel
    Friend WithEvents ChkFalta As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbId_SucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents ColBorrar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColHora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColId_Sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Label9 As System.Windows.Forms.Label
End Class
