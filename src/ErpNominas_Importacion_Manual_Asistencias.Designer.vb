<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Importacion_Manual_Asistencias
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Importacion_Manual_Asistencias))
        Me.SSTab = New System.Windows.Forms.TabControl()
        Me.TabInicio = New System.Windows.Forms.TabPage()
        Me.GridUsuariosChecador = New System.Windows.Forms.DataGridView()
        Me.ColContador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaveChecador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechayHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDeviceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColVerified = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColWorkCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSeparador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNumeroChecador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEmpleado = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColNombreEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEstatusEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreDepartamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnBuscarArchivoDat = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.CmbNumeroChecador = New System.Windows.Forms.ComboBox()
        Me.CmdImportar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnCargarAsistencias = New System.Windows.Forms.Button()
        Me.TxtRutaArchivoDat = New System.Windows.Forms.TextBox()
        Me.TabResultados = New System.Windows.Forms.TabPage()
        Me.TxtComentarios = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.TxtRegDup = New System.Windows.Forms.TextBox()
        Me.TxtRegNo = New System.Windows.Forms.TextBox()
        Me.TxtRegSi = New System.Windows.Forms.TextBox()
        Me.LabelDuplicados = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelCorrectos = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Dialogo = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SSTab.SuspendLayout()
        Me.TabInicio.SuspendLayout()
        CType(Me.GridUsuariosChecador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TabResultados.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab
        '
        Me.SSTab.Controls.Add(Me.TabInicio)
        Me.SSTab.Controls.Add(Me.TabResultados)
        Me.SSTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab.Location = New System.Drawing.Point(0, 0)
        Me.SSTab.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SSTab.Name = "SSTab"
        Me.SSTab.SelectedIndex = 0
        Me.SSTab.Size = New System.Drawing.Size(1312, 690)
        Me.SSTab.TabIndex = 0
        '
        'TabInicio
        '
        Me.TabInicio.Controls.Add(Me.GridUsuariosChecador)
        Me.TabInicio.Controls.Add(Me.GroupBox1)
        Me.TabInicio.Location = New System.Drawing.Point(4, 25)
        Me.TabInicio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabInicio.Name = "TabInicio"
        Me.TabInicio.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabInicio.Size = New System.Drawing.Size(1304, 661)
        Me.TabInicio.TabIndex = 0
        Me.TabInicio.Text = "Parametros del sistema"
        Me.TabInicio.UseVisualStyleBackColor = True
        '
        'GridUsuariosChecador
        '
        Me.GridUsuariosChecador.AllowUserToAddRows = False
        Me.GridUsuariosChecador.AllowUserToDeleteRows = False
        Me.GridUsuariosChecador.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridUsuariosChecador.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.GridUsuariosChecador.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridUsuariosChecador.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColContador, Me.ColClaveChecador, Me.ColFechayHora, Me.ColDeviceId, Me.ColEstatus, Me.ColVerified, Me.ColWorkCode, Me.ColSeparador, Me.ColNumeroChecador, Me.ColEmpleado, Me.ColNombreEmpleado, Me.ColEstatusEmpleado, Me.ColDepartamento, Me.ColNombreDepartamento})
        Me.GridUsuariosChecador.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridUsuariosChecador.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.GridUsuariosChecador.Location = New System.Drawing.Point(4, 189)
        Me.GridUsuariosChecador.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GridUsuariosChecador.Name = "GridUsuariosChecador"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridUsuariosChecador.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.GridUsuariosChecador.RowHeadersWidth = 25
        Me.GridUsuariosChecador.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridUsuariosChecador.Size = New System.Drawing.Size(1296, 468)
        Me.GridUsuariosChecador.TabIndex = 12
        '
        'ColContador
        '
        Me.ColContador.HeaderText = "Count"
        Me.ColContador.Name = "ColContador"
        Me.ColContador.Width = 50
        '
        'ColClaveChecador
        '
        Me.ColClaveChecador.HeaderText = "Clave en Checador"
        Me.ColClaveChecador.Name = "ColClaveChecador"
        Me.ColClaveChecador.Width = 65
        '
        'ColFechayHora
        '
        Me.ColFechayHora.HeaderText = "Fecha_Hora_Registro"
        Me.ColFechayHora.Name = "ColFechayHora"
        Me.ColFechayHora.Width = 120
        '
        'ColDeviceId
        '
        Me.ColDeviceId.HeaderText = "Device_ID"
        Me.ColDeviceId.Name = "ColDeviceId"
        Me.ColDeviceId.Width = 65
        '
        'ColEstatus
        '
        Me.ColEstatus.HeaderText = "Status"
        Me.ColEstatus.Name = "ColEstatus"
        Me.ColEstatus.Width = 50
        '
        'ColVerified
        '
        Me.ColVerified.HeaderText = "Verified"
        Me.ColVerified.Name = "ColVerified"
        Me.ColVerified.Width = 50
        '
        'ColWorkCode
        '
        Me.ColWorkCode.HeaderText = "WorkCode"
        Me.ColWorkCode.Name = "ColWorkCode"
        Me.ColWorkCode.Width = 65
        '
        'ColSeparador
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ColSeparador.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColSeparador.HeaderText = "_"
        Me.ColSeparador.Name = "ColSeparador"
        Me.ColSeparador.Width = 10
        '
        'ColNumeroChecador
        '
        Me.ColNumeroChecador.HeaderText = "Numero Checador"
        Me.ColNumeroChecador.Name = "ColNumeroChecador"
        Me.ColNumeroChecador.Width = 60
        '
        'ColEmpleado
        '
        Me.ColEmpleado.HeaderText = "Cve_Emp"
        Me.ColEmpleado.Name = "ColEmpleado"
        Me.ColEmpleado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColEmpleado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColEmpleado.Width = 70
        '
        'ColNombreEmpleado
        '
        Me.ColNombreEmpleado.HeaderText = "Nombre del empleado"
        Me.ColNombreEmpleado.Name = "ColNombreEmpleado"
        Me.ColNombreEmpleado.Width = 300
        '
        'ColEstatusEmpleado
        '
        Me.ColEstatusEmpleado.HeaderText = "Estatus"
        Me.ColEstatusEmpleado.Name = "ColEstatusEmpleado"
        Me.ColEstatusEmpleado.Width = 75
        '
        'ColDepartamento
        '
        Me.ColDepartamento.HeaderText = "Depto"
        Me.ColDepartamento.Name = "ColDepartamento"
        Me.ColDepartamento.Width = 45
        '
        'ColNombreDepartamento
        '
        Me.ColNombreDepartamento.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ColNombreDepartamento.HeaderText = "Nombre del departamento"
        Me.ColNombreDepartamento.Name = "ColNombreDepartamento"
        Me.ColNombreDepartamento.Width = 184
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.BtnBuscarArchivoDat)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Barra)
        Me.GroupBox1.Controls.Add(Me.CmbNumeroChecador)
        Me.GroupBox1.Controls.Add(Me.CmdImportar)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.BtnCargarAsistencias)
        Me.GroupBox1.Controls.Add(Me.TxtRutaArchivoDat)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1296, 185)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'BtnBuscarArchivoDat
        '
        Me.BtnBuscarArchivoDat.BackColor = System.Drawing.Color.White
        Me.BtnBuscarArchivoDat.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnBuscarArchivoDat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnBuscarArchivoDat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnBuscarArchivoDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBuscarArchivoDat.Image = CType(resources.GetObject("BtnBuscarArchivoDat.Image"), System.Drawing.Image)
        Me.BtnBuscarArchivoDat.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnBuscarArchivoDat.Location = New System.Drawing.Point(665, 37)
        Me.BtnBuscarArchivoDat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnBuscarArchivoDat.Name = "BtnBuscarArchivoDat"
        Me.BtnBuscarArchivoDat.Size = New System.Drawing.Size(147, 62)
        Me.BtnBuscarArchivoDat.TabIndex = 4
        Me.BtnBuscarArchivoDat.Text = "Buscar archivo Dat"
        Me.BtnBuscarArchivoDat.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnBuscarArchivoDat.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightYellow
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 103)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1271, 49)
        Me.Label7.TabIndex = 427
        Me.Label7.Text = resources.GetString("Label7.Text")
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 42)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 17)
        Me.Label4.TabIndex = 424
        Me.Label4.Text = "Elige el checador  :"
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(4, 156)
        Me.Barra.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1288, 25)
        Me.Barra.TabIndex = 10
        '
        'CmbNumeroChecador
        '
        Me.CmbNumeroChecador.BackColor = System.Drawing.Color.LightBlue
        Me.CmbNumeroChecador.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNumeroChecador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNumeroChecador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbNumeroChecador.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbNumeroChecador.Items.AddRange(New Object() {"001-CHECADOR OFICINA", "002-CHECADOR BODEGA", "003-CHECADOR ESTABLO"})
        Me.CmbNumeroChecador.Location = New System.Drawing.Point(148, 37)
        Me.CmbNumeroChecador.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmbNumeroChecador.Name = "CmbNumeroChecador"
        Me.CmbNumeroChecador.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbNumeroChecador.Size = New System.Drawing.Size(512, 25)
        Me.CmbNumeroChecador.TabIndex = 2
        '
        'CmdImportar
        '
        Me.CmdImportar.BackColor = System.Drawing.Color.White
        Me.CmdImportar.Enabled = False
        Me.CmdImportar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdImportar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdImportar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdImportar.Image = CType(resources.GetObject("CmdImportar.Image"), System.Drawing.Image)
        Me.CmdImportar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdImportar.Location = New System.Drawing.Point(964, 37)
        Me.CmdImportar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CmdImportar.Name = "CmdImportar"
        Me.CmdImportar.Size = New System.Drawing.Size(147, 62)
        Me.CmdImportar.TabIndex = 6
        Me.CmdImportar.Text = "Importar a SQL"
        Me.CmdImportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdImportar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(147, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1065, 20)
        Me.Label1.TabIndex = 423
        Me.Label1.Text = "Parámetros de Importación de Asistencias  (Debes seleccionar el checador y buscar" &
    " el archivo .Dat que fue descargado en la memoria USB)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 79)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 17)
        Me.Label2.TabIndex = 422
        Me.Label2.Text = "Ruta del archivo   :"
        '
        'BtnCargarAsistencias
        '
        Me.BtnCargarAsistencias.BackColor = System.Drawing.Color.White
        Me.BtnCargarAsistencias.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnCargarAsistencias.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCargarAsistencias.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCargarAsistencias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCargarAsistencias.Image = CType(resources.GetObject("BtnCargarAsistencias.Image"), System.Drawing.Image)
        Me.BtnCargarAsistencias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnCargarAsistencias.Location = New System.Drawing.Point(815, 37)
        Me.BtnCargarAsistencias.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BtnCargarAsistencias.Name = "BtnCargarAsistencias"
        Me.BtnCargarAsistencias.Size = New System.Drawing.Size(147, 62)
        Me.BtnCargarAsistencias.TabIndex = 5
        Me.BtnCargarAsistencias.Text = "&Carga Registros"
        Me.BtnCargarAsistencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnCargarAsistencias.UseVisualStyleBackColor = False
        '
        'TxtRutaArchivoDat
        '
        Me.TxtRutaArchivoDat.BackColor = System.Drawing.Color.LightBlue
        Me.TxtRutaArchivoDat.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtRutaArchivoDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRutaArchivoDat.Location = New System.Drawing.Point(148, 74)
        Me.TxtRutaArchivoDat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRutaArchivoDat.Name = "TxtRutaArchivoDat"
        Me.TxtRutaArchivoDat.Size = New System.Drawing.Size(512, 23)
        Me.TxtRutaArchivoDat.TabIndex = 3
        '
        'TabResultados
        '
        Me.TabResultados.BackColor = System.Drawing.Color.White
        Me.TabResultados.Controls.Add(Me.TxtComentarios)
        Me.TabResultados.Controls.Add(Me.PictureBox1)
        Me.TabResultados.Controls.Add(Me.TxtTotal)
        Me.TabResultados.Controls.Add(Me.TxtRegDup)
        Me.TabResultados.Controls.Add(Me.TxtRegNo)
        Me.TabResultados.Controls.Add(Me.TxtRegSi)
        Me.TabResultados.Controls.Add(Me.LabelDuplicados)
        Me.TabResultados.Controls.Add(Me.Label5)
        Me.TabResultados.Controls.Add(Me.LabelCorrectos)
        Me.TabResultados.Controls.Add(Me.Label3)
        Me.TabResultados.Controls.Add(Me.Label16)
        Me.TabResultados.Location = New System.Drawing.Point(4, 25)
        Me.TabResultados.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabResultados.Name = "TabResultados"
        Me.TabResultados.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabResultados.Size = New System.Drawing.Size(1304, 661)
        Me.TabResultados.TabIndex = 1
        Me.TabResultados.Text = "Resultados"
        '
        'TxtComentarios
        '
        Me.TxtComentarios.BackColor = System.Drawing.Color.White
        Me.TxtComentarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtComentarios.Location = New System.Drawing.Point(228, 209)
        Me.TxtComentarios.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtComentarios.Multiline = True
        Me.TxtComentarios.Name = "TxtComentarios"
        Me.TxtComentarios.ReadOnly = True
        Me.TxtComentarios.Size = New System.Drawing.Size(825, 430)
        Me.TxtComentarios.TabIndex = 25
        Me.TxtComentarios.Text = resources.GetString("TxtComentarios.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(836, 55)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(219, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 419
        Me.PictureBox1.TabStop = False
        '
        'TxtTotal
        '
        Me.TxtTotal.BackColor = System.Drawing.Color.White
        Me.TxtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotal.Location = New System.Drawing.Point(487, 55)
        Me.TxtTotal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.ReadOnly = True
        Me.TxtTotal.Size = New System.Drawing.Size(145, 23)
        Me.TxtTotal.TabIndex = 20
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRegDup
        '
        Me.TxtRegDup.BackColor = System.Drawing.Color.White
        Me.TxtRegDup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegDup.Location = New System.Drawing.Point(487, 167)
        Me.TxtRegDup.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRegDup.Name = "TxtRegDup"
        Me.TxtRegDup.ReadOnly = True
        Me.TxtRegDup.Size = New System.Drawing.Size(145, 23)
        Me.TxtRegDup.TabIndex = 23
        Me.TxtRegDup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRegNo
        '
        Me.TxtRegNo.BackColor = System.Drawing.Color.White
        Me.TxtRegNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegNo.Location = New System.Drawing.Point(487, 130)
        Me.TxtRegNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRegNo.Name = "TxtRegNo"
        Me.TxtRegNo.ReadOnly = True
        Me.TxtRegNo.Size = New System.Drawing.Size(145, 23)
        Me.TxtRegNo.TabIndex = 22
        Me.TxtRegNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtRegSi
        '
        Me.TxtRegSi.BackColor = System.Drawing.Color.White
        Me.TxtRegSi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRegSi.Location = New System.Drawing.Point(487, 92)
        Me.TxtRegSi.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TxtRegSi.Name = "TxtRegSi"
        Me.TxtRegSi.ReadOnly = True
        Me.TxtRegSi.Size = New System.Drawing.Size(145, 23)
        Me.TxtRegSi.TabIndex = 21
        Me.TxtRegSi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelDuplicados
        '
        Me.LabelDuplicados.AutoSize = True
        Me.LabelDuplicados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDuplicados.Location = New System.Drawing.Point(224, 172)
        Me.LabelDuplicados.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelDuplicados.Name = "LabelDuplicados"
        Me.LabelDuplicados.Size = New System.Drawing.Size(259, 17)
        Me.LabelDuplicados.TabIndex = 407
        Me.LabelDuplicados.Text = "Registros duplicados encontrados        :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(224, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(262, 17)
        Me.Label5.TabIndex = 406
        Me.Label5.Text = "Registros pendientes de importar          :"
        '
        'LabelCorrectos
        '
        Me.LabelCorrectos.AutoSize = True
        Me.LabelCorrectos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCorrectos.Location = New System.Drawing.Point(224, 96)
        Me.LabelCorrectos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCorrectos.Name = "LabelCorrectos"
        Me.LabelCorrectos.Size = New System.Drawing.Size(261, 17)
        Me.LabelCorrectos.TabIndex = 405
        Me.LabelCorrectos.Text = "Registros importados correctamente     :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(224, 59)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 17)
        Me.Label3.TabIndex = 404
        Me.Label3.Text = "Total de registros                                  :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(220, 10)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(714, 29)
        Me.Label16.TabIndex = 403
        Me.Label16.Text = "Resultados del proceso de importacion de registros a SQL server"
        '
        'Dialogo
        '
        Me.Dialogo.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ErpNominas_Importacion_Manual_Asistencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 690)
        Me.Controls.Add(Me.SSTab)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ErpNominas_Importacion_Manual_Asistencias"
        Me.Text = "CARGA MANUAL DE ASISTENCIAS DESDE ARCHIVO (.DAT) DESCARGADO DEL CHECADOR"
        Me.SSTab.ResumeLayout(False)
        Me.TabInicio.ResumeLayout(False)
        CType(Me.GridUsuariosChecador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabResultados.ResumeLayout(False)
        Me.TabResultados.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SSTab As System.Windows.Forms.TabControl
    Friend WithEvents TabInicio As System.Windows.Forms.TabPage
    Friend WithEvents TabResultados As System.Windows.Forms.TabPage
    Friend WithEvents TxtComentarios As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents TxtRegDup As System.Windows.Forms.TextBox
    Friend WithEvents TxtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtRegSi As System.Windows.Forms.TextBox
    Friend WithEvents LabelDuplicados As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelCorrectos As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents BtnCargarAsistencias As System.Windows.Forms.Button
    Friend WithEvents TxtRutaArchivoDat As System.Windows.Forms.TextBox
    Friend WithEvents GridUsuariosChecador As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents CmdImportar As System.Windows.Forms.Button
    Friend WithEvents Dialogo As System.Windows.Forms.OpenFileDialog
    Public WithEvents CmbNumeroChecador As System.Windows.Forms.ComboBox
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents BtnBuscarArchivoDat As System.Windows.Forms.Button
    Friend WithEvents ColContador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaveChecador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechayHora As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDeviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColVerified As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColWorkCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSeparador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNumeroChecador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEmpleado As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColNombreEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEstatusEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreDepartamento As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
