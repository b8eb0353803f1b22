<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ErpNominas_Agregar_Percepciones
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Agregar_Percepciones))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel_superior = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtSalarioPercepciones = New System.Windows.Forms.NumericUpDown()
        Me.TxtDiasPercepciones = New System.Windows.Forms.NumericUpDown()
        Me.TxtImportePercepciones = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdCancelarPercepciones = New System.Windows.Forms.Button()
        Me.TxtNombreDepartamentoPercepciones = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtCodEmpleadoPercepciones = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbConcepto = New System.Windows.Forms.ComboBox()
        Me.CmdBuscaEmpleadoPercepciones = New System.Windows.Forms.Button()
        Me.TxtNombreEmpleadoPercepciones = New System.Windows.Forms.TextBox()
        Me.lblDPPercepciones = New System.Windows.Forms.Label()
        Me.cmdAceptarPercepciones = New System.Windows.Forms.Button()
        Me.LblDTPercepciones = New System.Windows.Forms.Label()
        Me.LblSalario = New System.Windows.Forms.Label()
        Me.LblDRPercepciones = New System.Windows.Forms.Label()
        Me.LblDias = New System.Windows.Forms.Label()
        Me.DpFechaIniPercepciones = New System.Windows.Forms.DateTimePicker()
        Me.TxtDiasTomPercepciones = New System.Windows.Forms.TextBox()
        Me.TxtDepartamentoPercepciones = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtEstatusPercepciones = New System.Windows.Forms.TextBox()
        Me.TxtDiasPagPercepciones = New System.Windows.Forms.TextBox()
        Me.TxtDiasRestPercepciones = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDias = New System.Windows.Forms.ComboBox()
        Me.Panel_inferior = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbId_SucursalConsulta = New System.Windows.Forms.ComboBox()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LstDeptos = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CboTipoConsulta = New System.Windows.Forms.ComboBox()
        Me.CmdRefrescar = New System.Windows.Forms.Button()
        Me.dpFechaIniConsulta = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CboConceptoConsulta = New System.Windows.Forms.ComboBox()
        Me.DpFechaFinConsulta = New System.Windows.Forms.DateTimePicker()
        Me.TxtCodEmpleadoConsulta = New System.Windows.Forms.TextBox()
        Me.GridPercepciones = New System.Windows.Forms.DataGridView()
        Me.ColFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeptoPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSueldoPercepciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPercepcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBorrarPecepciones = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel_superior.SuspendLayout()
        CType(Me.TxtSalarioPercepciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDiasPercepciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtImportePercepciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_inferior.SuspendLayout()
        CType(Me.GridPercepciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_superior
        '
        Me.Panel_superior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_superior.Controls.Add(Me.Label1)
        Me.Panel_superior.Controls.Add(Me.TxtObservaciones)
        Me.Panel_superior.Controls.Add(Me.Label13)
        Me.Panel_superior.Controls.Add(Me.TxtSalarioPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtDiasPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtImportePercepciones)
        Me.Panel_superior.Controls.Add(Me.Label16)
        Me.Panel_superior.Controls.Add(Me.cmdCancelarPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtNombreDepartamentoPercepciones)
        Me.Panel_superior.Controls.Add(Me.Label18)
        Me.Panel_superior.Controls.Add(Me.TxtCodEmpleadoPercepciones)
        Me.Panel_superior.Controls.Add(Me.Label11)
        Me.Panel_superior.Controls.Add(Me.CmbConcepto)
        Me.Panel_superior.Controls.Add(Me.CmdBuscaEmpleadoPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtNombreEmpleadoPercepciones)
        Me.Panel_superior.Controls.Add(Me.lblDPPercepciones)
        Me.Panel_superior.Controls.Add(Me.cmdAceptarPercepciones)
        Me.Panel_superior.Controls.Add(Me.LblDTPercepciones)
        Me.Panel_superior.Controls.Add(Me.LblSalario)
        Me.Panel_superior.Controls.Add(Me.LblDRPercepciones)
        Me.Panel_superior.Controls.Add(Me.LblDias)
        Me.Panel_superior.Controls.Add(Me.DpFechaIniPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtDiasTomPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtDepartamentoPercepciones)
        Me.Panel_superior.Controls.Add(Me.Label2)
        Me.Panel_superior.Controls.Add(Me.TxtEstatusPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtDiasPagPercepciones)
        Me.Panel_superior.Controls.Add(Me.TxtDiasRestPercepciones)
        Me.Panel_superior.Controls.Add(Me.Label9)
        Me.Panel_superior.Controls.Add(Me.TxtDias)
        Me.Panel_superior.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_superior.Location = New System.Drawing.Point(0, 0)
        Me.Panel_superior.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_superior.Name = "Panel_superior"
        Me.Panel_superior.Size = New System.Drawing.Size(1312, 135)
        Me.Panel_superior.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(404, 76)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(327, 17)
        Me.Label1.TabIndex = 219
        Me.Label1.Text = "Observaciones sobre el movimiento de percepcion"
        '
        'TxtObservaciones
        '
        Me.TxtObservaciones.AcceptsReturn = True
        Me.TxtObservaciones.BackColor = System.Drawing.Color.LightBlue
        Me.TxtObservaciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtObservaciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtObservaciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObservaciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtObservaciones.Location = New System.Drawing.Point(400, 100)
        Me.TxtObservaciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtObservaciones.MaxLength = 100
        Me.TxtObservaciones.Name = "TxtObservaciones"
        Me.TxtObservaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtObservaciones.Size = New System.Drawing.Size(345, 23)
        Me.TxtObservaciones.TabIndex = 198
        Me.TxtObservaciones.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(899, 42)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 17)
        Me.Label13.TabIndex = 217
        Me.Label13.Text = "Concepto      :"
        '
        'TxtSalarioPercepciones
        '
        Me.TxtSalarioPercepciones.DecimalPlaces = 2
        Me.TxtSalarioPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSalarioPercepciones.Location = New System.Drawing.Point(801, 100)
        Me.TxtSalarioPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSalarioPercepciones.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.TxtSalarioPercepciones.Name = "TxtSalarioPercepciones"
        Me.TxtSalarioPercepciones.Size = New System.Drawing.Size(88, 26)
        Me.TxtSalarioPercepciones.TabIndex = 202
        Me.TxtSalarioPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtSalarioPercepciones.Visible = False
        '
        'TxtDiasPercepciones
        '
        Me.TxtDiasPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasPercepciones.Location = New System.Drawing.Point(749, 100)
        Me.TxtDiasPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDiasPercepciones.Name = "TxtDiasPercepciones"
        Me.TxtDiasPercepciones.Size = New System.Drawing.Size(51, 26)
        Me.TxtDiasPercepciones.TabIndex = 201
        Me.TxtDiasPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtDiasPercepciones.Visible = False
        '
        'TxtImportePercepciones
        '
        Me.TxtImportePercepciones.DecimalPlaces = 2
        Me.TxtImportePercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImportePercepciones.Location = New System.Drawing.Point(893, 100)
        Me.TxtImportePercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtImportePercepciones.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.TxtImportePercepciones.Name = "TxtImportePercepciones"
        Me.TxtImportePercepciones.Size = New System.Drawing.Size(107, 26)
        Me.TxtImportePercepciones.TabIndex = 203
        Me.TxtImportePercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(17, 78)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 17)
        Me.Label16.TabIndex = 216
        Me.Label16.Text = "Clave de depto"
        '
        'cmdCancelarPercepciones
        '
        Me.cmdCancelarPercepciones.BackColor = System.Drawing.Color.White
        Me.cmdCancelarPercepciones.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdCancelarPercepciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCancelarPercepciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelarPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelarPercepciones.ForeColor = System.Drawing.Color.Black
        Me.cmdCancelarPercepciones.Image = CType(resources.GetObject("cmdCancelarPercepciones.Image"), System.Drawing.Image)
        Me.cmdCancelarPercepciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancelarPercepciones.Location = New System.Drawing.Point(1153, 65)
        Me.cmdCancelarPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancelarPercepciones.Name = "cmdCancelarPercepciones"
        Me.cmdCancelarPercepciones.Size = New System.Drawing.Size(147, 62)
        Me.cmdCancelarPercepciones.TabIndex = 205
        Me.cmdCancelarPercepciones.Text = "Cancelar"
        Me.cmdCancelarPercepciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancelarPercepciones.UseVisualStyleBackColor = False
        '
        'TxtNombreDepartamentoPercepciones
        '
        Me.TxtNombreDepartamentoPercepciones.AcceptsReturn = True
        Me.TxtNombreDepartamentoPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtNombreDepartamentoPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreDepartamentoPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreDepartamentoPercepciones.Enabled = False
        Me.TxtNombreDepartamentoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreDepartamentoPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreDepartamentoPercepciones.Location = New System.Drawing.Point(164, 100)
        Me.TxtNombreDepartamentoPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreDepartamentoPercepciones.MaxLength = 100
        Me.TxtNombreDepartamentoPercepciones.Name = "TxtNombreDepartamentoPercepciones"
        Me.TxtNombreDepartamentoPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreDepartamentoPercepciones.Size = New System.Drawing.Size(231, 23)
        Me.TxtNombreDepartamentoPercepciones.TabIndex = 198
        Me.TxtNombreDepartamentoPercepciones.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(549, 42)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 214
        Me.Label18.Text = "Estatus:"
        '
        'TxtCodEmpleadoPercepciones
        '
        Me.TxtCodEmpleadoPercepciones.AcceptsReturn = True
        Me.TxtCodEmpleadoPercepciones.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoPercepciones.Location = New System.Drawing.Point(13, 36)
        Me.TxtCodEmpleadoPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCodEmpleadoPercepciones.MaxLength = 100
        Me.TxtCodEmpleadoPercepciones.Name = "TxtCodEmpleadoPercepciones"
        Me.TxtCodEmpleadoPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoPercepciones.Size = New System.Drawing.Size(111, 26)
        Me.TxtCodEmpleadoPercepciones.TabIndex = 188
        Me.TxtCodEmpleadoPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(168, 76)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 17)
        Me.Label11.TabIndex = 213
        Me.Label11.Text = "Nombre del departamento  :"
        '
        'CmbConcepto
        '
        Me.CmbConcepto.BackColor = System.Drawing.Color.LightBlue
        Me.CmbConcepto.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbConcepto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbConcepto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbConcepto.Location = New System.Drawing.Point(1004, 36)
        Me.CmbConcepto.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbConcepto.Name = "CmbConcepto"
        Me.CmbConcepto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbConcepto.Size = New System.Drawing.Size(295, 25)
        Me.CmbConcepto.TabIndex = 192
        '
        'CmdBuscaEmpleadoPercepciones
        '
        Me.CmdBuscaEmpleadoPercepciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdBuscaEmpleadoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBuscaEmpleadoPercepciones.Image = CType(resources.GetObject("CmdBuscaEmpleadoPercepciones.Image"), System.Drawing.Image)
        Me.CmdBuscaEmpleadoPercepciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdBuscaEmpleadoPercepciones.Location = New System.Drawing.Point(128, 36)
        Me.CmdBuscaEmpleadoPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdBuscaEmpleadoPercepciones.Name = "CmdBuscaEmpleadoPercepciones"
        Me.CmdBuscaEmpleadoPercepciones.Size = New System.Drawing.Size(33, 28)
        Me.CmdBuscaEmpleadoPercepciones.TabIndex = 189
        Me.CmdBuscaEmpleadoPercepciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdBuscaEmpleadoPercepciones.UseVisualStyleBackColor = True
        '
        'TxtNombreEmpleadoPercepciones
        '
        Me.TxtNombreEmpleadoPercepciones.AcceptsReturn = True
        Me.TxtNombreEmpleadoPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtNombreEmpleadoPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtNombreEmpleadoPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNombreEmpleadoPercepciones.Enabled = False
        Me.TxtNombreEmpleadoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNombreEmpleadoPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNombreEmpleadoPercepciones.Location = New System.Drawing.Point(164, 36)
        Me.TxtNombreEmpleadoPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNombreEmpleadoPercepciones.MaxLength = 100
        Me.TxtNombreEmpleadoPercepciones.Name = "TxtNombreEmpleadoPercepciones"
        Me.TxtNombreEmpleadoPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNombreEmpleadoPercepciones.Size = New System.Drawing.Size(379, 26)
        Me.TxtNombreEmpleadoPercepciones.TabIndex = 190
        '
        'lblDPPercepciones
        '
        Me.lblDPPercepciones.AutoSize = True
        Me.lblDPPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPPercepciones.Location = New System.Drawing.Point(1061, 11)
        Me.lblDPPercepciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDPPercepciones.Name = "lblDPPercepciones"
        Me.lblDPPercepciones.Size = New System.Drawing.Size(27, 17)
        Me.lblDPPercepciones.TabIndex = 210
        Me.lblDPPercepciones.Text = "DP"
        Me.lblDPPercepciones.Visible = False
        '
        'cmdAceptarPercepciones
        '
        Me.cmdAceptarPercepciones.BackColor = System.Drawing.Color.White
        Me.cmdAceptarPercepciones.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdAceptarPercepciones.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAceptarPercepciones.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAceptarPercepciones.ForeColor = System.Drawing.Color.Black
        Me.cmdAceptarPercepciones.Image = CType(resources.GetObject("cmdAceptarPercepciones.Image"), System.Drawing.Image)
        Me.cmdAceptarPercepciones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptarPercepciones.Location = New System.Drawing.Point(1004, 65)
        Me.cmdAceptarPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAceptarPercepciones.Name = "cmdAceptarPercepciones"
        Me.cmdAceptarPercepciones.Size = New System.Drawing.Size(147, 62)
        Me.cmdAceptarPercepciones.TabIndex = 204
        Me.cmdAceptarPercepciones.Text = "Aceptar"
        Me.cmdAceptarPercepciones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptarPercepciones.UseVisualStyleBackColor = False
        '
        'LblDTPercepciones
        '
        Me.LblDTPercepciones.AutoSize = True
        Me.LblDTPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDTPercepciones.Location = New System.Drawing.Point(1016, 11)
        Me.LblDTPercepciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDTPercepciones.Name = "LblDTPercepciones"
        Me.LblDTPercepciones.Size = New System.Drawing.Size(27, 17)
        Me.LblDTPercepciones.TabIndex = 209
        Me.LblDTPercepciones.Text = "DT"
        Me.LblDTPercepciones.Visible = False
        '
        'LblSalario
        '
        Me.LblSalario.AutoSize = True
        Me.LblSalario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSalario.Location = New System.Drawing.Point(804, 79)
        Me.LblSalario.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblSalario.Name = "LblSalario"
        Me.LblSalario.Size = New System.Drawing.Size(81, 17)
        Me.LblSalario.TabIndex = 208
        Me.LblSalario.Text = "Salario Dia:"
        Me.LblSalario.Visible = False
        '
        'LblDRPercepciones
        '
        Me.LblDRPercepciones.AutoSize = True
        Me.LblDRPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDRPercepciones.Location = New System.Drawing.Point(1105, 11)
        Me.LblDRPercepciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDRPercepciones.Name = "LblDRPercepciones"
        Me.LblDRPercepciones.Size = New System.Drawing.Size(28, 17)
        Me.LblDRPercepciones.TabIndex = 207
        Me.LblDRPercepciones.Text = "DR"
        Me.LblDRPercepciones.Visible = False
        '
        'LblDias
        '
        Me.LblDias.AutoSize = True
        Me.LblDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDias.Location = New System.Drawing.Point(752, 79)
        Me.LblDias.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblDias.Name = "LblDias"
        Me.LblDias.Size = New System.Drawing.Size(44, 17)
        Me.LblDias.TabIndex = 204
        Me.LblDias.Text = "Dias :"
        Me.LblDias.Visible = False
        '
        'DpFechaIniPercepciones
        '
        Me.DpFechaIniPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaIniPercepciones.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaIniPercepciones.Location = New System.Drawing.Point(749, 36)
        Me.DpFechaIniPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaIniPercepciones.Name = "DpFechaIniPercepciones"
        Me.DpFechaIniPercepciones.Size = New System.Drawing.Size(139, 26)
        Me.DpFechaIniPercepciones.TabIndex = 191
        '
        'TxtDiasTomPercepciones
        '
        Me.TxtDiasTomPercepciones.AcceptsReturn = True
        Me.TxtDiasTomPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtDiasTomPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDiasTomPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDiasTomPercepciones.Enabled = False
        Me.TxtDiasTomPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasTomPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDiasTomPercepciones.Location = New System.Drawing.Point(1203, 6)
        Me.TxtDiasTomPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDiasTomPercepciones.MaxLength = 100
        Me.TxtDiasTomPercepciones.Name = "TxtDiasTomPercepciones"
        Me.TxtDiasTomPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDiasTomPercepciones.Size = New System.Drawing.Size(47, 23)
        Me.TxtDiasTomPercepciones.TabIndex = 195
        Me.TxtDiasTomPercepciones.TabStop = False
        Me.TxtDiasTomPercepciones.Text = "0"
        Me.TxtDiasTomPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDiasTomPercepciones.Visible = False
        '
        'TxtDepartamentoPercepciones
        '
        Me.TxtDepartamentoPercepciones.AcceptsReturn = True
        Me.TxtDepartamentoPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtDepartamentoPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamentoPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDepartamentoPercepciones.Enabled = False
        Me.TxtDepartamentoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDepartamentoPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDepartamentoPercepciones.Location = New System.Drawing.Point(13, 100)
        Me.TxtDepartamentoPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDepartamentoPercepciones.MaxLength = 100
        Me.TxtDepartamentoPercepciones.Name = "TxtDepartamentoPercepciones"
        Me.TxtDepartamentoPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDepartamentoPercepciones.Size = New System.Drawing.Size(147, 23)
        Me.TxtDepartamentoPercepciones.TabIndex = 197
        Me.TxtDepartamentoPercepciones.TabStop = False
        Me.TxtDepartamentoPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(895, 79)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 17)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Total en pesos"
        '
        'TxtEstatusPercepciones
        '
        Me.TxtEstatusPercepciones.AcceptsReturn = True
        Me.TxtEstatusPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtEstatusPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEstatusPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEstatusPercepciones.Enabled = False
        Me.TxtEstatusPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtEstatusPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEstatusPercepciones.Location = New System.Drawing.Point(613, 36)
        Me.TxtEstatusPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtEstatusPercepciones.MaxLength = 100
        Me.TxtEstatusPercepciones.Name = "TxtEstatusPercepciones"
        Me.TxtEstatusPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEstatusPercepciones.Size = New System.Drawing.Size(132, 26)
        Me.TxtEstatusPercepciones.TabIndex = 199
        Me.TxtEstatusPercepciones.TabStop = False
        Me.TxtEstatusPercepciones.Text = " "
        '
        'TxtDiasPagPercepciones
        '
        Me.TxtDiasPagPercepciones.AcceptsReturn = True
        Me.TxtDiasPagPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtDiasPagPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDiasPagPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDiasPagPercepciones.Enabled = False
        Me.TxtDiasPagPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasPagPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDiasPagPercepciones.Location = New System.Drawing.Point(1153, 6)
        Me.TxtDiasPagPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDiasPagPercepciones.MaxLength = 100
        Me.TxtDiasPagPercepciones.Name = "TxtDiasPagPercepciones"
        Me.TxtDiasPagPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDiasPagPercepciones.Size = New System.Drawing.Size(45, 23)
        Me.TxtDiasPagPercepciones.TabIndex = 194
        Me.TxtDiasPagPercepciones.TabStop = False
        Me.TxtDiasPagPercepciones.Text = "0"
        Me.TxtDiasPagPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDiasPagPercepciones.Visible = False
        '
        'TxtDiasRestPercepciones
        '
        Me.TxtDiasRestPercepciones.AcceptsReturn = True
        Me.TxtDiasRestPercepciones.BackColor = System.Drawing.Color.White
        Me.TxtDiasRestPercepciones.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDiasRestPercepciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDiasRestPercepciones.Enabled = False
        Me.TxtDiasRestPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDiasRestPercepciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDiasRestPercepciones.Location = New System.Drawing.Point(1253, 6)
        Me.TxtDiasRestPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDiasRestPercepciones.MaxLength = 100
        Me.TxtDiasRestPercepciones.Name = "TxtDiasRestPercepciones"
        Me.TxtDiasRestPercepciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDiasRestPercepciones.Size = New System.Drawing.Size(45, 23)
        Me.TxtDiasRestPercepciones.TabIndex = 196
        Me.TxtDiasRestPercepciones.TabStop = False
        Me.TxtDiasRestPercepciones.Text = "0"
        Me.TxtDiasRestPercepciones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtDiasRestPercepciones.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(15, 11)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(109, 17)
        Me.Label9.TabIndex = 206
        Me.Label9.Text = "Clave empleado"
        '
        'TxtDias
        '
        Me.TxtDias.BackColor = System.Drawing.Color.LightBlue
        Me.TxtDias.Cursor = System.Windows.Forms.Cursors.Default
        Me.TxtDias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtDias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDias.Location = New System.Drawing.Point(164, 6)
        Me.TxtDias.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDias.Name = "TxtDias"
        Me.TxtDias.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDias.Size = New System.Drawing.Size(724, 25)
        Me.TxtDias.TabIndex = 193
        Me.TxtDias.Visible = False
        '
        'Panel_inferior
        '
        Me.Panel_inferior.BackColor = System.Drawing.Color.White
        Me.Panel_inferior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_inferior.Controls.Add(Me.Label4)
        Me.Panel_inferior.Controls.Add(Me.CmbId_SucursalConsulta)
        Me.Panel_inferior.Controls.Add(Me.Barra)
        Me.Panel_inferior.Controls.Add(Me.Label3)
        Me.Panel_inferior.Controls.Add(Me.LstDeptos)
        Me.Panel_inferior.Controls.Add(Me.Label8)
        Me.Panel_inferior.Controls.Add(Me.Label10)
        Me.Panel_inferior.Controls.Add(Me.CboTipoConsulta)
        Me.Panel_inferior.Controls.Add(Me.CmdRefrescar)
        Me.Panel_inferior.Controls.Add(Me.dpFechaIniConsulta)
        Me.Panel_inferior.Controls.Add(Me.Label23)
        Me.Panel_inferior.Controls.Add(Me.Label7)
        Me.Panel_inferior.Controls.Add(Me.CboConceptoConsulta)
        Me.Panel_inferior.Controls.Add(Me.DpFechaFinConsulta)
        Me.Panel_inferior.Controls.Add(Me.TxtCodEmpleadoConsulta)
        Me.Panel_inferior.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_inferior.Location = New System.Drawing.Point(0, 564)
        Me.Panel_inferior.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel_inferior.Name = "Panel_inferior"
        Me.Panel_inferior.Size = New System.Drawing.Size(1312, 126)
        Me.Panel_inferior.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 71)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(149, 17)
        Me.Label4.TabIndex = 511
        Me.Label4.Text = "Filtrar por la sucursal :"
        '
        'CmbId_SucursalConsulta
        '
        Me.CmbId_SucursalConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CmbId_SucursalConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbId_SucursalConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbId_SucursalConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbId_SucursalConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbId_SucursalConsulta.Items.AddRange(New Object() {"TODOS", "ACTIVO", "INACTIVO"})
        Me.CmbId_SucursalConsulta.Location = New System.Drawing.Point(163, 66)
        Me.CmbId_SucursalConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbId_SucursalConsulta.Name = "CmbId_SucursalConsulta"
        Me.CmbId_SucursalConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbId_SucursalConsulta.Size = New System.Drawing.Size(232, 25)
        Me.CmbId_SucursalConsulta.TabIndex = 509
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 99)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1310, 25)
        Me.Barra.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(753, 11)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(99, 17)
        Me.Label3.TabIndex = 488
        Me.Label3.Text = "Filtro general :"
        '
        'LstDeptos
        '
        Me.LstDeptos.BackColor = System.Drawing.Color.White
        Me.LstDeptos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstDeptos.FormattingEnabled = True
        Me.LstDeptos.ItemHeight = 17
        Me.LstDeptos.Location = New System.Drawing.Point(400, 7)
        Me.LstDeptos.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDeptos.Name = "LstDeptos"
        Me.LstDeptos.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LstDeptos.Size = New System.Drawing.Size(345, 72)
        Me.LstDeptos.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(753, 41)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 17)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Fecha inicial :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(1009, 11)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(141, 17)
        Me.Label10.TabIndex = 131
        Me.Label10.Text = "Tipo de empleados  :"
        '
        'CboTipoConsulta
        '
        Me.CboTipoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboTipoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboTipoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTipoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboTipoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboTipoConsulta.Items.AddRange(New Object() {"TODOS", "FIJO", "EVENTUAL"})
        Me.CboTipoConsulta.Location = New System.Drawing.Point(1153, 6)
        Me.CboTipoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboTipoConsulta.Name = "CboTipoConsulta"
        Me.CboTipoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboTipoConsulta.Size = New System.Drawing.Size(145, 25)
        Me.CboTipoConsulta.TabIndex = 26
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
        Me.CmdRefrescar.Location = New System.Drawing.Point(1004, 34)
        Me.CmdRefrescar.Margin = New System.Windows.Forms.Padding(4)
        Me.CmdRefrescar.Name = "CmdRefrescar"
        Me.CmdRefrescar.Size = New System.Drawing.Size(147, 62)
        Me.CmdRefrescar.TabIndex = 35
        Me.CmdRefrescar.Text = "&Refrescar"
        Me.CmdRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdRefrescar.UseVisualStyleBackColor = False
        '
        'dpFechaIniConsulta
        '
        Me.dpFechaIniConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaIniConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaIniConsulta.Location = New System.Drawing.Point(855, 37)
        Me.dpFechaIniConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.dpFechaIniConsulta.Name = "dpFechaIniConsulta"
        Me.dpFechaIniConsulta.Size = New System.Drawing.Size(144, 23)
        Me.dpFechaIniConsulta.TabIndex = 24
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(13, 41)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(145, 17)
        Me.Label23.TabIndex = 479
        Me.Label23.Text = "Tipo de percepciones"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(753, 71)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Fecha final    :"
        '
        'CboConceptoConsulta
        '
        Me.CboConceptoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.CboConceptoConsulta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboConceptoConsulta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboConceptoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboConceptoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboConceptoConsulta.Location = New System.Drawing.Point(163, 36)
        Me.CboConceptoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.CboConceptoConsulta.Name = "CboConceptoConsulta"
        Me.CboConceptoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboConceptoConsulta.Size = New System.Drawing.Size(232, 25)
        Me.CboConceptoConsulta.TabIndex = 27
        '
        'DpFechaFinConsulta
        '
        Me.DpFechaFinConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpFechaFinConsulta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DpFechaFinConsulta.Location = New System.Drawing.Point(855, 68)
        Me.DpFechaFinConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.DpFechaFinConsulta.Name = "DpFechaFinConsulta"
        Me.DpFechaFinConsulta.Size = New System.Drawing.Size(144, 23)
        Me.DpFechaFinConsulta.TabIndex = 25
        '
        'TxtCodEmpleadoConsulta
        '
        Me.TxtCodEmpleadoConsulta.AcceptsReturn = True
        Me.TxtCodEmpleadoConsulta.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCodEmpleadoConsulta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCodEmpleadoConsulta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodEmpleadoConsulta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCodEmpleadoConsulta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodEmpleadoConsulta.Location = New System.Drawing.Point(855, 6)
        Me.TxtCodEmpleadoConsulta.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCodEmpleadoConsulta.MaxLength = 100
        Me.TxtCodEmpleadoConsulta.Name = "TxtCodEmpleadoConsulta"
        Me.TxtCodEmpleadoConsulta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodEmpleadoConsulta.Size = New System.Drawing.Size(144, 23)
        Me.TxtCodEmpleadoConsulta.TabIndex = 23
        Me.TxtCodEmpleadoConsulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GridPercepciones
        '
        Me.GridPercepciones.AllowUserToAddRows = False
        Me.GridPercepciones.AllowUserToDeleteRows = False
        Me.GridPercepciones.BackgroundColor = System.Drawing.Color.White
        Me.GridPercepciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridPercepciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GridPercepciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridPercepciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColFecha, Me.ColEmpleado, Me.ColNombre, Me.ColConcepto, Me.ColDeptoPercepciones, Me.ColDiasPercepciones, Me.ColSueldoPercepciones, Me.ColPercepcion, Me.ColMovimiento, Me.ColBorrarPecepciones})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridPercepciones.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridPercepciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPercepciones.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridPercepciones.Location = New System.Drawing.Point(0, 135)
        Me.GridPercepciones.Margin = New System.Windows.Forms.Padding(4)
        Me.GridPercepciones.Name = "GridPercepciones"
        Me.GridPercepciones.RowHeadersWidth = 25
        Me.GridPercepciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridPercepciones.Size = New System.Drawing.Size(1312, 429)
        Me.GridPercepciones.StandardTab = True
        Me.GridPercepciones.TabIndex = 59
        '
        'ColFecha
        '
        Me.ColFecha.HeaderText = "Fecha"
        Me.ColFecha.Name = "ColFecha"
        Me.ColFecha.ReadOnly = True
        Me.ColFecha.Width = 85
        '
        'ColEmpleado
        '
        Me.ColEmpleado.HeaderText = "Cve_empleado"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.ReadOnly = True
        Me.ColEmpleado.Width = 85
        '
        'ColNombre
        '
        Me.ColNombre.HeaderText = "Nombre completo del empleado"
        Me.ColNombre.Name = "ColNombre"
        Me.ColNombre.ReadOnly = True
        Me.ColNombre.Width = 265
        '
        'ColConcepto
        '
        Me.ColConcepto.HeaderText = "Clave_unica_del_concepto"
        Me.ColConcepto.Name = "ColConcepto"
        Me.ColConcepto.ReadOnly = True
        Me.ColConcepto.Width = 160
        '
        'ColDeptoPercepciones
        '
        Me.ColDeptoPercepciones.HeaderText = "Depto"
        Me.ColDeptoPercepciones.Name = "ColDeptoPercepciones"
        Me.ColDeptoPercepciones.Width = 50
        '
        'ColDiasPercepciones
        '
        Me.ColDiasPercepciones.HeaderText = "DiasP"
        Me.ColDiasPercepciones.Name = "ColDiasPercepciones"
        Me.ColDiasPercepciones.Width = 50
        '
        'ColSueldoPercepciones
        '
        Me.ColSueldoPercepciones.HeaderText = "Sueldo"
        Me.ColSueldoPercepciones.Name = "ColSueldoPercepciones"
        Me.ColSueldoPercepciones.Width = 60
        '
        'ColPercepcion
        '
        Me.ColPercepcion.HeaderText = "Importe"
        Me.ColPercepcion.Name = "ColPercepcion"
        Me.ColPercepcion.Width = 75
        '
        'ColMovimiento
        '
        Me.ColMovimiento.HeaderText = "Movto"
        Me.ColMovimiento.Name = "ColMovimiento"
        Me.ColMovimiento.Width = 50
        '
        'ColBorrarPecepciones
        '
        Me.ColBorrarPecepciones.HeaderText = "Borrar"
        Me.ColBorrarPecepciones.Name = "ColBorrarPecepciones"
        Me.ColBorrarPecepciones.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColBorrarPecepciones.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColBorrarPecepciones.Width = 55
        '
        'ErpNominas_Agregar_Percepciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.GridPercepciones)
        Me.Controls.Add(Me.Panel_inferior)
        Me.Controls.Add(Me.Panel_superior)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ErpNominas_Agregar_Percepciones"
        Me.Text = "AGREGAR PERCEPCIONES"
        Me.Panel_superior.ResumeLayout(False)
        Me.Panel_superior.PerformLayout()
        CType(Me.TxtSalarioPercepciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDiasPercepciones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtImportePercepciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_inferior.ResumeLayout(False)
        Me.Panel_inferior.PerformLayout()
        CType(Me.GridPercepciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_superior As System.Windows.Forms.Panel
    Friend WithEvents Panel_inferior As System.Windows.Forms.Panel
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LstDeptos As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents CboTipoConsulta As System.Windows.Forms.ComboBox
    Private WithEvents CmdRefrescar As System.Windows.Forms.Button
    Friend WithEvents dpFechaIniConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents CboConceptoConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents DpFechaFinConsulta As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtCodEmpleadoConsulta As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtSalarioPercepciones As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtDiasPercepciones As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtImportePercepciones As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Private WithEvents cmdCancelarPercepciones As System.Windows.Forms.Button
    Public WithEvents TxtNombreDepartamentoPercepciones As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents TxtCodEmpleadoPercepciones As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents CmbConcepto As System.Windows.Forms.ComboBox
    Friend WithEvents CmdBuscaEmpleadoPercepciones As System.Windows.Forms.Button
    Public WithEvents TxtNombreEmpleadoPercepciones As System.Windows.Forms.TextBox
    Friend WithEvents lblDPPercepciones As System.Windows.Forms.Label
    Private WithEvents cmdAceptarPercepciones As System.Windows.Forms.Button
    Friend WithEvents LblDTPercepciones As System.Windows.Forms.Label
    Friend WithEvents LblSalario As System.Windows.Forms.Label
    Friend WithEvents LblDRPercepciones As System.Windows.Forms.Label
    Friend WithEvents LblDias As System.Windows.Forms.Label
    Friend WithEvents DpFechaIniPercepciones As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtDiasTomPercepciones As System.Windows.Forms.TextBox
    Public WithEvents TxtDepartamentoPercepciones As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TxtEstatusPercepciones As System.Windows.Forms.TextBox
    Public WithEvents TxtDiasPagPercepciones As System.Windows.Forms.TextBox
    Public WithEvents TxtDiasRestPercepciones As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents TxtDias As System.Windows.Forms.ComboBox
    Friend WithEvents GridPercepciones As System.Windows.Forms.DataGridView
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents CmbId_SucursalConsulta As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TxtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents ColFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDeptoPercepciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiasPercepciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSueldoPercepciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPercepcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBorrarPecepciones As System.Windows.Forms.DataGridViewButtonColumn
End Class
