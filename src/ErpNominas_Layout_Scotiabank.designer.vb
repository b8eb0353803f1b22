<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Layout_Scotiabank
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErpNominas_Layout_Scotiabank))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.TxtNumeroContrato = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboMoneda = New System.Windows.Forms.ComboBox()
        Me.TxtImportePagos = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboConceptoPagos = New System.Windows.Forms.ComboBox()
        Me.dpFechaAplicacion = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboNumeroArchivo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCuentaCargo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTipoArchivo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBuscaArchivo = New System.Windows.Forms.Button()
        Me.txtNombreLayout = New System.Windows.Forms.TextBox()
        Me.BtnReporte = New System.Windows.Forms.Button()
        Me.Dialogo = New System.Windows.Forms.SaveFileDialog()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.ColTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTRD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoMovimiento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColServicioConcepto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCveEmpleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColRfc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNombreTrabajador = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReferenciaPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPlazaPagpoSBI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursalPagoSBI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCuentaAbono = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPais = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCiudad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTipoCuentaDet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDigitoIntercambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPlazaCuentaBanco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBancoEmisor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBancoReceptor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDiasVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColConceptoDelPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpcional1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpcional2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOpcional3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCSR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColClaveCambioInstruccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColCodigoStatusCambioInstruccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFechaDePago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColPlazaPagoVent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColSucursalPago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFolioUnico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColFiller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrameAcciones = New System.Windows.Forms.Panel()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameAcciones.SuspendLayout()
        Me.SuspendLayout()
        '
        'Barra
        '
        Me.Barra.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Barra.Location = New System.Drawing.Point(0, 72)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(1182, 20)
        Me.Barra.TabIndex = 446
        '
        'TxtNumeroContrato
        '
        Me.TxtNumeroContrato.BackColor = System.Drawing.Color.LightBlue
        Me.TxtNumeroContrato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TxtNumeroContrato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtNumeroContrato.FormattingEnabled = True
        Me.TxtNumeroContrato.Items.AddRange(New Object() {"12345"})
        Me.TxtNumeroContrato.Location = New System.Drawing.Point(117, 5)
        Me.TxtNumeroContrato.Name = "TxtNumeroContrato"
        Me.TxtNumeroContrato.Size = New System.Drawing.Size(100, 25)
        Me.TxtNumeroContrato.TabIndex = 445
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(650, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 444
        Me.Label2.Text = "Moneda"
        '
        'CboMoneda
        '
        Me.CboMoneda.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CboMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMoneda.Enabled = False
        Me.CboMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboMoneda.FormattingEnabled = True
        Me.CboMoneda.Items.AddRange(New Object() {"00-Pesos Mexicanos", "01-Dolares Americanos"})
        Me.CboMoneda.Location = New System.Drawing.Point(713, 6)
        Me.CboMoneda.Name = "CboMoneda"
        Me.CboMoneda.Size = New System.Drawing.Size(135, 25)
        Me.CboMoneda.TabIndex = 443
        '
        'TxtImportePagos
        '
        Me.TxtImportePagos.BackColor = System.Drawing.Color.White
        Me.TxtImportePagos.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtImportePagos.Enabled = False
        Me.TxtImportePagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImportePagos.Location = New System.Drawing.Point(962, 6)
        Me.TxtImportePagos.Name = "TxtImportePagos"
        Me.TxtImportePagos.ReadOnly = True
        Me.TxtImportePagos.Size = New System.Drawing.Size(80, 23)
        Me.TxtImportePagos.TabIndex = 442
        Me.TxtImportePagos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(852, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 17)
        Me.Label9.TabIndex = 441
        Me.Label9.Text = "Importe pagos  :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(444, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 17)
        Me.Label8.TabIndex = 440
        Me.Label8.Text = "Concepto pago :"
        '
        'cboConceptoPagos
        '
        Me.cboConceptoPagos.BackColor = System.Drawing.Color.LightBlue
        Me.cboConceptoPagos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConceptoPagos.Enabled = False
        Me.cboConceptoPagos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConceptoPagos.FormattingEnabled = True
        Me.cboConceptoPagos.Items.AddRange(New Object() {"1-Nomina", "2-Pensiones", "3-Transferencias"})
        Me.cboConceptoPagos.Location = New System.Drawing.Point(556, 6)
        Me.cboConceptoPagos.Name = "cboConceptoPagos"
        Me.cboConceptoPagos.Size = New System.Drawing.Size(90, 25)
        Me.cboConceptoPagos.TabIndex = 439
        '
        'dpFechaAplicacion
        '
        Me.dpFechaAplicacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpFechaAplicacion.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dpFechaAplicacion.Location = New System.Drawing.Point(339, 34)
        Me.dpFechaAplicacion.Name = "dpFechaAplicacion"
        Me.dpFechaAplicacion.Size = New System.Drawing.Size(100, 23)
        Me.dpFechaAplicacion.TabIndex = 438
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(852, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 17)
        Me.Label6.TabIndex = 435
        Me.Label6.Text = "Num de archivo"
        '
        'cboNumeroArchivo
        '
        Me.cboNumeroArchivo.BackColor = System.Drawing.Color.LightBlue
        Me.cboNumeroArchivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumeroArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNumeroArchivo.FormattingEnabled = True
        Me.cboNumeroArchivo.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.cboNumeroArchivo.Location = New System.Drawing.Point(962, 34)
        Me.cboNumeroArchivo.Name = "cboNumeroArchivo"
        Me.cboNumeroArchivo.Size = New System.Drawing.Size(80, 25)
        Me.cboNumeroArchivo.TabIndex = 434
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(221, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(122, 17)
        Me.Label5.TabIndex = 433
        Me.Label5.Text = "Fecha aplicacion :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(222, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 17)
        Me.Label4.TabIndex = 431
        Me.Label4.Text = "Cuenta de cargo :"
        '
        'TxtCuentaCargo
        '
        Me.TxtCuentaCargo.BackColor = System.Drawing.Color.LightBlue
        Me.TxtCuentaCargo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtCuentaCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCuentaCargo.Location = New System.Drawing.Point(339, 6)
        Me.TxtCuentaCargo.Name = "TxtCuentaCargo"
        Me.TxtCuentaCargo.Size = New System.Drawing.Size(100, 23)
        Me.TxtCuentaCargo.TabIndex = 430
        Me.TxtCuentaCargo.Text = "12345678901"
        Me.TxtCuentaCargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 17)
        Me.Label3.TabIndex = 429
        Me.Label3.Text = "Tipo de archivo :"
        '
        'cboTipoArchivo
        '
        Me.cboTipoArchivo.BackColor = System.Drawing.Color.LightBlue
        Me.cboTipoArchivo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoArchivo.FormattingEnabled = True
        Me.cboTipoArchivo.Items.AddRange(New Object() {"1-ALTAS", "2-BAJAS"})
        Me.cboTipoArchivo.Location = New System.Drawing.Point(117, 33)
        Me.cboTipoArchivo.Name = "cboTipoArchivo"
        Me.cboTipoArchivo.Size = New System.Drawing.Size(100, 25)
        Me.cboTipoArchivo.TabIndex = 428
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 17)
        Me.Label1.TabIndex = 427
        Me.Label1.Text = "Numero cliente  :"
        '
        'btnBuscaArchivo
        '
        Me.btnBuscaArchivo.BackColor = System.Drawing.Color.White
        Me.btnBuscaArchivo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnBuscaArchivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscaArchivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaArchivo.Image = CType(resources.GetObject("btnBuscaArchivo.Image"), System.Drawing.Image)
        Me.btnBuscaArchivo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscaArchivo.Location = New System.Drawing.Point(629, 38)
        Me.btnBuscaArchivo.Name = "btnBuscaArchivo"
        Me.btnBuscaArchivo.Size = New System.Drawing.Size(217, 28)
        Me.btnBuscaArchivo.TabIndex = 424
        Me.btnBuscaArchivo.Text = "Elegir ruta destino"
        Me.btnBuscaArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscaArchivo.UseVisualStyleBackColor = False
        '
        'txtNombreLayout
        '
        Me.txtNombreLayout.BackColor = System.Drawing.Color.LightBlue
        Me.txtNombreLayout.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtNombreLayout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreLayout.Location = New System.Drawing.Point(441, 34)
        Me.txtNombreLayout.Name = "txtNombreLayout"
        Me.txtNombreLayout.Size = New System.Drawing.Size(182, 23)
        Me.txtNombreLayout.TabIndex = 423
        Me.txtNombreLayout.Text = "c:\scot-pag\ejemplo.txt"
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
        Me.BtnReporte.Location = New System.Drawing.Point(1045, 5)
        Me.BtnReporte.Name = "BtnReporte"
        Me.BtnReporte.Size = New System.Drawing.Size(110, 50)
        Me.BtnReporte.TabIndex = 82
        Me.BtnReporte.Text = "&Genera layout"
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColTA, Me.ColTRD, Me.ColTipoMovimiento, Me.ColImporte, Me.ColServicioConcepto, Me.ColCveEmpleado, Me.ColRfc, Me.ColNombreTrabajador, Me.ColReferenciaPago, Me.ColPlazaPagpoSBI, Me.ColSucursalPagoSBI, Me.ColCuentaAbono, Me.ColPais, Me.ColCiudad, Me.ColTipoCuentaDet, Me.ColDigitoIntercambio, Me.ColPlazaCuentaBanco, Me.ColBancoEmisor, Me.ColBancoReceptor, Me.ColDiasVigencia, Me.ColConceptoDelPago, Me.ColOpcional1, Me.ColOpcional2, Me.ColOpcional3, Me.ColCSR, Me.ColClaveCambioInstruccion, Me.ColCodigoStatusCambioInstruccion, Me.ColFechaDePago, Me.ColPlazaPagoVent, Me.ColSucursalPago, Me.ColFolioUnico, Me.ColFiller})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "Grid"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Grid.RowHeadersWidth = 25
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(1184, 461)
        Me.Grid.TabIndex = 78
        '
        'ColTA
        '
        Me.ColTA.HeaderText = "TA"
        Me.ColTA.Name = "ColTA"
        Me.ColTA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTA.Width = 35
        '
        'ColTRD
        '
        Me.ColTRD.HeaderText = "TRD"
        Me.ColTRD.Name = "ColTRD"
        Me.ColTRD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTRD.Width = 35
        '
        'ColTipoMovimiento
        '
        Me.ColTipoMovimiento.HeaderText = "Tipo_movimiento"
        Me.ColTipoMovimiento.Name = "ColTipoMovimiento"
        Me.ColTipoMovimiento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTipoMovimiento.Width = 115
        '
        'ColImporte
        '
        Me.ColImporte.HeaderText = "Importe"
        Me.ColImporte.Name = "ColImporte"
        Me.ColImporte.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColServicioConcepto
        '
        Me.ColServicioConcepto.HeaderText = "Servicio Concepto"
        Me.ColServicioConcepto.Name = "ColServicioConcepto"
        Me.ColServicioConcepto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColServicioConcepto.Width = 70
        '
        'ColCveEmpleado
        '
        Me.ColCveEmpleado.HeaderText = "Clave"
        Me.ColCveEmpleado.Name = "ColCveEmpleado"
        Me.ColCveEmpleado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCveEmpleado.Width = 60
        '
        'ColRfc
        '
        Me.ColRfc.HeaderText = "RFC"
        Me.ColRfc.Name = "ColRfc"
        Me.ColRfc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColNombreTrabajador
        '
        Me.ColNombreTrabajador.HeaderText = "Nombre del Trabajador"
        Me.ColNombreTrabajador.Name = "ColNombreTrabajador"
        Me.ColNombreTrabajador.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColNombreTrabajador.Width = 250
        '
        'ColReferenciaPago
        '
        Me.ColReferenciaPago.HeaderText = "Referencia_Pago"
        Me.ColReferenciaPago.Name = "ColReferenciaPago"
        Me.ColReferenciaPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColReferenciaPago.Width = 110
        '
        'ColPlazaPagpoSBI
        '
        Me.ColPlazaPagpoSBI.HeaderText = "Plaza"
        Me.ColPlazaPagpoSBI.Name = "ColPlazaPagpoSBI"
        Me.ColPlazaPagpoSBI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColPlazaPagpoSBI.Width = 50
        '
        'ColSucursalPagoSBI
        '
        Me.ColSucursalPagoSBI.HeaderText = "Sucur"
        Me.ColSucursalPagoSBI.Name = "ColSucursalPagoSBI"
        Me.ColSucursalPagoSBI.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColSucursalPagoSBI.Width = 50
        '
        'ColCuentaAbono
        '
        Me.ColCuentaAbono.HeaderText = "Numero_de_cuenta"
        Me.ColCuentaAbono.Name = "ColCuentaAbono"
        Me.ColCuentaAbono.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCuentaAbono.Width = 125
        '
        'ColPais
        '
        Me.ColPais.HeaderText = "Pais"
        Me.ColPais.Name = "ColPais"
        Me.ColPais.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColPais.Width = 50
        '
        'ColCiudad
        '
        Me.ColCiudad.HeaderText = "Ciudad"
        Me.ColCiudad.Name = "ColCiudad"
        Me.ColCiudad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColTipoCuentaDet
        '
        Me.ColTipoCuentaDet.HeaderText = "Tipo_Cuenta"
        Me.ColTipoCuentaDet.Name = "ColTipoCuentaDet"
        Me.ColTipoCuentaDet.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColTipoCuentaDet.Width = 150
        '
        'ColDigitoIntercambio
        '
        Me.ColDigitoIntercambio.HeaderText = "DI"
        Me.ColDigitoIntercambio.Name = "ColDigitoIntercambio"
        Me.ColDigitoIntercambio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColDigitoIntercambio.Width = 25
        '
        'ColPlazaCuentaBanco
        '
        Me.ColPlazaCuentaBanco.HeaderText = "PCB"
        Me.ColPlazaCuentaBanco.Name = "ColPlazaCuentaBanco"
        Me.ColPlazaCuentaBanco.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColPlazaCuentaBanco.Width = 50
        '
        'ColBancoEmisor
        '
        Me.ColBancoEmisor.HeaderText = "Banco Emisor"
        Me.ColBancoEmisor.Name = "ColBancoEmisor"
        Me.ColBancoEmisor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColBancoEmisor.Width = 130
        '
        'ColBancoReceptor
        '
        Me.ColBancoReceptor.HeaderText = "Banco Receptor"
        Me.ColBancoReceptor.Name = "ColBancoReceptor"
        Me.ColBancoReceptor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColBancoReceptor.Width = 130
        '
        'ColDiasVigencia
        '
        Me.ColDiasVigencia.HeaderText = "DiasVig"
        Me.ColDiasVigencia.Name = "ColDiasVigencia"
        Me.ColDiasVigencia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColDiasVigencia.Width = 50
        '
        'ColConceptoDelPago
        '
        Me.ColConceptoDelPago.HeaderText = "Concepto del pago"
        Me.ColConceptoDelPago.Name = "ColConceptoDelPago"
        Me.ColConceptoDelPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColConceptoDelPago.Width = 250
        '
        'ColOpcional1
        '
        Me.ColOpcional1.HeaderText = "Opiconal1(20)"
        Me.ColOpcional1.Name = "ColOpcional1"
        Me.ColOpcional1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColOpcional2
        '
        Me.ColOpcional2.HeaderText = "Opcional2(20)"
        Me.ColOpcional2.Name = "ColOpcional2"
        Me.ColOpcional2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColOpcional3
        '
        Me.ColOpcional3.HeaderText = "Opcional3(20)"
        Me.ColOpcional3.Name = "ColOpcional3"
        Me.ColOpcional3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColCSR
        '
        Me.ColCSR.HeaderText = "CER"
        Me.ColCSR.Name = "ColCSR"
        Me.ColCSR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCSR.Width = 40
        '
        'ColClaveCambioInstruccion
        '
        Me.ColClaveCambioInstruccion.HeaderText = "CCI"
        Me.ColClaveCambioInstruccion.Name = "ColClaveCambioInstruccion"
        Me.ColClaveCambioInstruccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColClaveCambioInstruccion.Width = 35
        '
        'ColCodigoStatusCambioInstruccion
        '
        Me.ColCodigoStatusCambioInstruccion.HeaderText = "CSCI"
        Me.ColCodigoStatusCambioInstruccion.Name = "ColCodigoStatusCambioInstruccion"
        Me.ColCodigoStatusCambioInstruccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColCodigoStatusCambioInstruccion.Width = 40
        '
        'ColFechaDePago
        '
        Me.ColFechaDePago.HeaderText = "FechaPagoVent"
        Me.ColFechaDePago.Name = "ColFechaDePago"
        Me.ColFechaDePago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColPlazaPagoVent
        '
        Me.ColPlazaPagoVent.HeaderText = "PlazaPagoVent"
        Me.ColPlazaPagoVent.Name = "ColPlazaPagoVent"
        Me.ColPlazaPagoVent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColSucursalPago
        '
        Me.ColSucursalPago.HeaderText = "SucPago"
        Me.ColSucursalPago.Name = "ColSucursalPago"
        Me.ColSucursalPago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColSucursalPago.Width = 75
        '
        'ColFolioUnico
        '
        Me.ColFolioUnico.HeaderText = "Folio-Unico"
        Me.ColFolioUnico.Name = "ColFolioUnico"
        Me.ColFolioUnico.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFolioUnico.Width = 80
        '
        'ColFiller
        '
        Me.ColFiller.HeaderText = "Filler"
        Me.ColFiller.Name = "ColFiller"
        Me.ColFiller.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ColFiller.Width = 50
        '
        'FrameAcciones
        '
        Me.FrameAcciones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FrameAcciones.Controls.Add(Me.TxtNumeroContrato)
        Me.FrameAcciones.Controls.Add(Me.Barra)
        Me.FrameAcciones.Controls.Add(Me.Label2)
        Me.FrameAcciones.Controls.Add(Me.cboTipoArchivo)
        Me.FrameAcciones.Controls.Add(Me.CboMoneda)
        Me.FrameAcciones.Controls.Add(Me.TxtImportePagos)
        Me.FrameAcciones.Controls.Add(Me.BtnReporte)
        Me.FrameAcciones.Controls.Add(Me.Label9)
        Me.FrameAcciones.Controls.Add(Me.txtNombreLayout)
        Me.FrameAcciones.Controls.Add(Me.Label8)
        Me.FrameAcciones.Controls.Add(Me.btnBuscaArchivo)
        Me.FrameAcciones.Controls.Add(Me.cboConceptoPagos)
        Me.FrameAcciones.Controls.Add(Me.Label1)
        Me.FrameAcciones.Controls.Add(Me.dpFechaAplicacion)
        Me.FrameAcciones.Controls.Add(Me.Label3)
        Me.FrameAcciones.Controls.Add(Me.Label6)
        Me.FrameAcciones.Controls.Add(Me.TxtCuentaCargo)
        Me.FrameAcciones.Controls.Add(Me.cboNumeroArchivo)
        Me.FrameAcciones.Controls.Add(Me.Label4)
        Me.FrameAcciones.Controls.Add(Me.Label5)
        Me.FrameAcciones.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FrameAcciones.Location = New System.Drawing.Point(0, 467)
        Me.FrameAcciones.Name = "FrameAcciones"
        Me.FrameAcciones.Size = New System.Drawing.Size(1184, 94)
        Me.FrameAcciones.TabIndex = 79
        '
        'ErpNominas_Layout_Scotiabank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 561)
        Me.Controls.Add(Me.FrameAcciones)
        Me.Controls.Add(Me.Grid)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ErpNominas_Layout_Scotiabank"
        Me.Text = "DISPERSION DE NOMINA SCOTIA BANK"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameAcciones.ResumeLayout(False)
        Me.FrameAcciones.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBuscaArchivo As System.Windows.Forms.Button
    Friend WithEvents txtNombreLayout As System.Windows.Forms.TextBox
    Private WithEvents BtnReporte As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboNumeroArchivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCuentaCargo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTipoArchivo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtImportePagos As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboConceptoPagos As System.Windows.Forms.ComboBox
    Friend WithEvents dpFechaAplicacion As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dialogo As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNumeroContrato As System.Windows.Forms.ComboBox
    Public WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents ColTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTRD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoMovimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColServicioConcepto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCveEmpleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRfc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColNombreTrabajador As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReferenciaPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPlazaPagpoSBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursalPagoSBI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCuentaAbono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCiudad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTipoCuentaDet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDigitoIntercambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPlazaCuentaBanco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBancoEmisor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBancoReceptor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColDiasVigencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColConceptoDelPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpcional1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpcional2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOpcional3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCSR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColClaveCambioInstruccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCodigoStatusCambioInstruccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFechaDePago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPlazaPagoVent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColSucursalPago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFolioUnico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFiller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FrameAcciones As System.Windows.Forms.Panel
End Class
