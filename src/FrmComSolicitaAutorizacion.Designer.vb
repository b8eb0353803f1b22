<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmComSolicitaAutorizacion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmComSolicitaAutorizacion))
        Me.cmbCorreoPara = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMensaje = New System.Windows.Forms.TextBox()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDocumento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMovimiento = New System.Windows.Forms.TextBox()
        Me.txtFechaSolicitud = New System.Windows.Forms.TextBox()
        Me.TxtProveedor = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmdSalir = New System.Windows.Forms.Button()
        Me.txtTabla = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtId_Proveedor = New System.Windows.Forms.TextBox()
        Me.txt_Id_Sucursal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtId_Autorizacion = New System.Windows.Forms.TextBox()
        Me.txtTipoAutorizacion = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtConcepto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbo_Solicita = New System.Windows.Forms.ComboBox()
        Me.txtDeptoAutoriza = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'cmbCorreoPara
        '
        Me.cmbCorreoPara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbCorreoPara.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCorreoPara.FormattingEnabled = True
        Me.cmbCorreoPara.Items.AddRange(New Object() {"TODOS", "COMPRA", "ENTRADA", "SALIDA", "CONSUMO", "MANIOBRA"})
        Me.cmbCorreoPara.Location = New System.Drawing.Point(18, 482)
        Me.cmbCorreoPara.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbCorreoPara.Name = "cmbCorreoPara"
        Me.cmbCorreoPara.Size = New System.Drawing.Size(450, 29)
        Me.cmbCorreoPara.TabIndex = 205
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(18, 451)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(214, 21)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "Solicitar Autorizacion a:"
        '
        'txtMensaje
        '
        Me.txtMensaje.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMensaje.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMensaje.Location = New System.Drawing.Point(18, 349)
        Me.txtMensaje.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMensaje.Multiline = True
        Me.txtMensaje.Name = "txtMensaje"
        Me.txtMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMensaje.Size = New System.Drawing.Size(450, 93)
        Me.txtMensaje.TabIndex = 207
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.White
        Me.cmdSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSend.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Image = CType(resources.GetObject("cmdSend.Image"), System.Drawing.Image)
        Me.cmdSend.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSend.Location = New System.Drawing.Point(22, 523)
        Me.cmdSend.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(300, 60)
        Me.cmdSend.TabIndex = 208
        Me.cmdSend.Text = ">>> Enviar >>>"
        Me.cmdSend.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 140)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 21)
        Me.Label1.TabIndex = 209
        Me.Label1.Text = "Solicita:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 21)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = "Solicitar:"
        '
        'txtDocumento
        '
        Me.txtDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDocumento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocumento.Location = New System.Drawing.Point(261, 35)
        Me.txtDocumento.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocumento.MaxLength = 10
        Me.txtDocumento.Multiline = True
        Me.txtDocumento.Name = "txtDocumento"
        Me.txtDocumento.ReadOnly = True
        Me.txtDocumento.Size = New System.Drawing.Size(211, 30)
        Me.txtDocumento.TabIndex = 213
        Me.txtDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 72)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 369
        Me.Label4.Text = "Pedido :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(324, 72)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 21)
        Me.Label5.TabIndex = 370
        Me.Label5.Text = "Fecha Solicitud :"
        '
        'txtMovimiento
        '
        Me.txtMovimiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMovimiento.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMovimiento.Location = New System.Drawing.Point(10, 97)
        Me.txtMovimiento.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMovimiento.MaxLength = 10
        Me.txtMovimiento.Multiline = True
        Me.txtMovimiento.Name = "txtMovimiento"
        Me.txtMovimiento.ReadOnly = True
        Me.txtMovimiento.Size = New System.Drawing.Size(208, 30)
        Me.txtMovimiento.TabIndex = 371
        Me.txtMovimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFechaSolicitud
        '
        Me.txtFechaSolicitud.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtFechaSolicitud.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaSolicitud.Location = New System.Drawing.Point(345, 97)
        Me.txtFechaSolicitud.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFechaSolicitud.MaxLength = 10
        Me.txtFechaSolicitud.Multiline = True
        Me.txtFechaSolicitud.Name = "txtFechaSolicitud"
        Me.txtFechaSolicitud.ReadOnly = True
        Me.txtFechaSolicitud.Size = New System.Drawing.Size(127, 30)
        Me.txtFechaSolicitud.TabIndex = 372
        Me.txtFechaSolicitud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtProveedor
        '
        Me.TxtProveedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtProveedor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtProveedor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtProveedor.ForeColor = System.Drawing.Color.DarkRed
        Me.TxtProveedor.Location = New System.Drawing.Point(6, 220)
        Me.TxtProveedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TxtProveedor.Multiline = True
        Me.TxtProveedor.Name = "TxtProveedor"
        Me.TxtProveedor.ReadOnly = True
        Me.TxtProveedor.Size = New System.Drawing.Size(464, 34)
        Me.TxtProveedor.TabIndex = 378
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 183)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 21)
        Me.Label6.TabIndex = 379
        Me.Label6.Text = "Proveedor :"
        '
        'CmdSalir
        '
        Me.CmdSalir.BackColor = System.Drawing.Color.White
        Me.CmdSalir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CmdSalir.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdSalir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmdSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSalir.Image = CType(resources.GetObject("CmdSalir.Image"), System.Drawing.Image)
        Me.CmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CmdSalir.Location = New System.Drawing.Point(357, 523)
        Me.CmdSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.CmdSalir.Name = "CmdSalir"
        Me.CmdSalir.Size = New System.Drawing.Size(112, 62)
        Me.CmdSalir.TabIndex = 382
        Me.CmdSalir.Text = "&Salir"
        Me.CmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdSalir.UseVisualStyleBackColor = False
        '
        'txtTabla
        '
        Me.txtTabla.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTabla.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTabla.Location = New System.Drawing.Point(416, 449)
        Me.txtTabla.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTabla.MaxLength = 10
        Me.txtTabla.Multiline = True
        Me.txtTabla.Name = "txtTabla"
        Me.txtTabla.ReadOnly = True
        Me.txtTabla.Size = New System.Drawing.Size(58, 30)
        Me.txtTabla.TabIndex = 383
        Me.txtTabla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTabla.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(2, 325)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 21)
        Me.Label9.TabIndex = 384
        Me.Label9.Text = "Mensaje :"
        '
        'txtId_Proveedor
        '
        Me.txtId_Proveedor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Proveedor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Proveedor.Location = New System.Drawing.Point(99, 178)
        Me.txtId_Proveedor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtId_Proveedor.MaxLength = 10
        Me.txtId_Proveedor.Multiline = True
        Me.txtId_Proveedor.Name = "txtId_Proveedor"
        Me.txtId_Proveedor.ReadOnly = True
        Me.txtId_Proveedor.Size = New System.Drawing.Size(120, 30)
        Me.txtId_Proveedor.TabIndex = 387
        Me.txtId_Proveedor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Id_Sucursal
        '
        Me.txt_Id_Sucursal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Id_Sucursal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Id_Sucursal.Location = New System.Drawing.Point(322, 183)
        Me.txt_Id_Sucursal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txt_Id_Sucursal.MaxLength = 10
        Me.txt_Id_Sucursal.Multiline = True
        Me.txt_Id_Sucursal.Name = "txt_Id_Sucursal"
        Me.txt_Id_Sucursal.ReadOnly = True
        Me.txt_Id_Sucursal.Size = New System.Drawing.Size(150, 30)
        Me.txt_Id_Sucursal.TabIndex = 389
        Me.txt_Id_Sucursal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(231, 183)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 21)
        Me.Label12.TabIndex = 388
        Me.Label12.Text = "Sucursal :"
        '
        'txtId_Autorizacion
        '
        Me.txtId_Autorizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtId_Autorizacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId_Autorizacion.Location = New System.Drawing.Point(357, 449)
        Me.txtId_Autorizacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtId_Autorizacion.MaxLength = 10
        Me.txtId_Autorizacion.Multiline = True
        Me.txtId_Autorizacion.Name = "txtId_Autorizacion"
        Me.txtId_Autorizacion.ReadOnly = True
        Me.txtId_Autorizacion.Size = New System.Drawing.Size(58, 30)
        Me.txtId_Autorizacion.TabIndex = 392
        Me.txtId_Autorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtId_Autorizacion.Visible = False
        '
        'txtTipoAutorizacion
        '
        Me.txtTipoAutorizacion.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTipoAutorizacion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoAutorizacion.Location = New System.Drawing.Point(10, 35)
        Me.txtTipoAutorizacion.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTipoAutorizacion.MaxLength = 10
        Me.txtTipoAutorizacion.Multiline = True
        Me.txtTipoAutorizacion.Name = "txtTipoAutorizacion"
        Me.txtTipoAutorizacion.ReadOnly = True
        Me.txtTipoAutorizacion.Size = New System.Drawing.Size(210, 30)
        Me.txtTipoAutorizacion.TabIndex = 393
        Me.txtTipoAutorizacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(345, 298)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTotal.MaxLength = 10
        Me.txtTotal.Multiline = True
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(121, 30)
        Me.txtTotal.TabIndex = 395
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtConcepto
        '
        Me.txtConcepto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtConcepto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConcepto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConcepto.ForeColor = System.Drawing.Color.DarkRed
        Me.txtConcepto.Location = New System.Drawing.Point(6, 263)
        Me.txtConcepto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtConcepto.Multiline = True
        Me.txtConcepto.Name = "txtConcepto"
        Me.txtConcepto.ReadOnly = True
        Me.txtConcepto.Size = New System.Drawing.Size(464, 31)
        Me.txtConcepto.TabIndex = 396
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(262, 305)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 21)
        Me.Label8.TabIndex = 397
        Me.Label8.Text = "Total :"
        '
        'cbo_Solicita
        '
        Me.cbo_Solicita.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbo_Solicita.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_Solicita.FormattingEnabled = True
        Me.cbo_Solicita.Items.AddRange(New Object() {"TODOS", "COMPRA", "ENTRADA", "SALIDA", "CONSUMO", "MANIOBRA"})
        Me.cbo_Solicita.Location = New System.Drawing.Point(78, 138)
        Me.cbo_Solicita.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbo_Solicita.Name = "cbo_Solicita"
        Me.cbo_Solicita.Size = New System.Drawing.Size(396, 29)
        Me.cbo_Solicita.TabIndex = 398
        '
        'txtDeptoAutoriza
        '
        Me.txtDeptoAutoriza.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDeptoAutoriza.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeptoAutoriza.Location = New System.Drawing.Point(328, 0)
        Me.txtDeptoAutoriza.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDeptoAutoriza.MaxLength = 10
        Me.txtDeptoAutoriza.Multiline = True
        Me.txtDeptoAutoriza.Name = "txtDeptoAutoriza"
        Me.txtDeptoAutoriza.ReadOnly = True
        Me.txtDeptoAutoriza.Size = New System.Drawing.Size(148, 30)
        Me.txtDeptoAutoriza.TabIndex = 399
        Me.txtDeptoAutoriza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDeptoAutoriza.Visible = False
        '
        'FrmComSolicitaAutorizacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.ClientSize = New System.Drawing.Size(480, 609)
        Me.Controls.Add(Me.txtDeptoAutoriza)
        Me.Controls.Add(Me.cbo_Solicita)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtConcepto)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.txtTipoAutorizacion)
        Me.Controls.Add(Me.txtId_Autorizacion)
        Me.Controls.Add(Me.txt_Id_Sucursal)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtId_Proveedor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTabla)
        Me.Controls.Add(Me.CmdSalir)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtProveedor)
        Me.Controls.Add(Me.txtFechaSolicitud)
        Me.Controls.Add(Me.txtMovimiento)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDocumento)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.txtMensaje)
        Me.Controls.Add(Me.cmbCorreoPara)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmComSolicitaAutorizacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Solicitar Autorizacion "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbCorreoPara As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje As System.Windows.Forms.TextBox
    Private WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents txtFechaSolicitud As System.Windows.Forms.TextBox
    Friend WithEvents TxtProveedor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents CmdSalir As System.Windows.Forms.Button
    Friend WithEvents txtTabla As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtId_Proveedor As System.Windows.Forms.TextBox
    Friend WithEvents txt_Id_Sucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtId_Autorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTipoAutorizacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtConcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbo_Solicita As System.Windows.Forms.ComboBox
    Friend WithEvents txtDeptoAutoriza As System.Windows.Forms.TextBox
End Class
