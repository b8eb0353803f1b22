<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSincronizaMicrosip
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
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.cmdConsultar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlEncabezado = New System.Windows.Forms.Panel()
        Me.Id_Empresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nomina_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha_Pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pago_Nomina_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO_NOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DIAS_PERIODO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Empleado_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NSS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apellido_Paterno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apellido_Materno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Concepto_No_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naturaleza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo_Sat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Forma_SAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Forma_Pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cuota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unidades = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe_Gravable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Importe_Exento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tipo_Otros_Pagos_Sat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMes = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEjercicio = New System.Windows.Forms.TextBox()
        Me.cmd_Cancelar = New System.Windows.Forms.Button()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEncabezado.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Id_Empresa, Me.Nomina_Id, Me.Fecha_Pago, Me.Pago_Nomina_Id, Me.TIPO_NOM, Me.DIAS_PERIODO, Me.Empleado_Id, Me.Numero, Me.NSS, Me.Apellido_Paterno, Me.Apellido_Materno, Me.Nombres, Me.Concepto_No_Id, Me.Nombre, Me.Naturaleza, Me.Tipo, Me.Clave, Me.Tipo_Sat, Me.Forma_SAT, Me.Forma_Pago, Me.Cuota, Me.Unidades, Me.Importe, Me.Importe_Gravable, Me.Importe_Exento, Me.Tipo_Otros_Pagos_Sat})
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Grid.Location = New System.Drawing.Point(0, -235)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.Size = New System.Drawing.Size(493, 353)
        Me.Grid.TabIndex = 0
        Me.Grid.Visible = False
        '
        'cmdConsultar
        '
        Me.cmdConsultar.Location = New System.Drawing.Point(379, 50)
        Me.cmdConsultar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConsultar.Name = "cmdConsultar"
        Me.cmdConsultar.Size = New System.Drawing.Size(100, 28)
        Me.cmdConsultar.TabIndex = 4
        Me.cmdConsultar.Text = "Sincronizar"
        Me.cmdConsultar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(481, 66)
        Me.Label7.TabIndex = 565
        Me.Label7.Text = "El Sistema descargara la informacion  de las nominas generadas en la BD de Micros" &
    "ip con los criterios del Mes - Ejercicio Especificado"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlEncabezado
        '
        Me.pnlEncabezado.BackColor = System.Drawing.Color.White
        Me.pnlEncabezado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEncabezado.Controls.Add(Me.cmd_Cancelar)
        Me.pnlEncabezado.Controls.Add(Me.cmdConsultar)
        Me.pnlEncabezado.Controls.Add(Me.txtEjercicio)
        Me.pnlEncabezado.Controls.Add(Me.cboMes)
        Me.pnlEncabezado.Controls.Add(Me.Label1)
        Me.pnlEncabezado.Controls.Add(Me.Label3)
        Me.pnlEncabezado.Controls.Add(Me.Label7)
        Me.pnlEncabezado.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlEncabezado.Location = New System.Drawing.Point(0, 0)
        Me.pnlEncabezado.Name = "pnlEncabezado"
        Me.pnlEncabezado.Size = New System.Drawing.Size(493, 118)
        Me.pnlEncabezado.TabIndex = 566
        '
        'Id_Empresa
        '
        Me.Id_Empresa.DataPropertyName = "Id_Empresa"
        Me.Id_Empresa.HeaderText = "Id_Empresa"
        Me.Id_Empresa.Name = "Id_Empresa"
        Me.Id_Empresa.ReadOnly = True
        Me.Id_Empresa.Visible = False
        '
        'Nomina_Id
        '
        Me.Nomina_Id.DataPropertyName = "Nomina_Id"
        Me.Nomina_Id.HeaderText = "Nomina_Id"
        Me.Nomina_Id.Name = "Nomina_Id"
        Me.Nomina_Id.ReadOnly = True
        '
        'Fecha_Pago
        '
        Me.Fecha_Pago.DataPropertyName = "Fecha_Pago"
        Me.Fecha_Pago.HeaderText = "Fecha_Pago"
        Me.Fecha_Pago.Name = "Fecha_Pago"
        Me.Fecha_Pago.ReadOnly = True
        '
        'Pago_Nomina_Id
        '
        Me.Pago_Nomina_Id.DataPropertyName = "Pago_Nomina_Id"
        Me.Pago_Nomina_Id.HeaderText = "Pago_Nomina_Id"
        Me.Pago_Nomina_Id.Name = "Pago_Nomina_Id"
        Me.Pago_Nomina_Id.ReadOnly = True
        '
        'TIPO_NOM
        '
        Me.TIPO_NOM.DataPropertyName = "Tipo_Nom"
        Me.TIPO_NOM.HeaderText = "Tipo_Nom"
        Me.TIPO_NOM.Name = "TIPO_NOM"
        Me.TIPO_NOM.ReadOnly = True
        '
        'DIAS_PERIODO
        '
        Me.DIAS_PERIODO.DataPropertyName = "Dias_Periodo"
        Me.DIAS_PERIODO.HeaderText = "Dias_Periodo"
        Me.DIAS_PERIODO.Name = "DIAS_PERIODO"
        Me.DIAS_PERIODO.ReadOnly = True
        '
        'Empleado_Id
        '
        Me.Empleado_Id.DataPropertyName = "Empleado_Id"
        Me.Empleado_Id.HeaderText = "Empleado_Id"
        Me.Empleado_Id.Name = "Empleado_Id"
        Me.Empleado_Id.ReadOnly = True
        '
        'Numero
        '
        Me.Numero.DataPropertyName = "Numero"
        Me.Numero.HeaderText = "Numero"
        Me.Numero.Name = "Numero"
        Me.Numero.ReadOnly = True
        '
        'NSS
        '
        Me.NSS.DataPropertyName = "NSS"
        Me.NSS.HeaderText = "NSS"
        Me.NSS.Name = "NSS"
        Me.NSS.ReadOnly = True
        '
        'Apellido_Paterno
        '
        Me.Apellido_Paterno.DataPropertyName = "Apellido_Paterno"
        Me.Apellido_Paterno.HeaderText = "Apellido_Paterno"
        Me.Apellido_Paterno.Name = "Apellido_Paterno"
        Me.Apellido_Paterno.ReadOnly = True
        '
        'Apellido_Materno
        '
        Me.Apellido_Materno.DataPropertyName = "Apellido_Materno"
        Me.Apellido_Materno.HeaderText = "Apellido_Materno"
        Me.Apellido_Materno.Name = "Apellido_Materno"
        Me.Apellido_Materno.ReadOnly = True
        '
        'Nombres
        '
        Me.Nombres.DataPropertyName = "Nombres"
        Me.Nombres.HeaderText = "Nombres"
        Me.Nombres.Name = "Nombres"
        Me.Nombres.ReadOnly = True
        '
        'Concepto_No_Id
        '
        Me.Concepto_No_Id.DataPropertyName = "Concepto_No_Id"
        Me.Concepto_No_Id.HeaderText = "Concepto_No_Id"
        Me.Concepto_No_Id.Name = "Concepto_No_Id"
        Me.Concepto_No_Id.ReadOnly = True
        '
        'Nombre
        '
        Me.Nombre.DataPropertyName = "Nombre"
        Me.Nombre.HeaderText = "Nombre"
        Me.Nombre.Name = "Nombre"
        Me.Nombre.ReadOnly = True
        '
        'Naturaleza
        '
        Me.Naturaleza.DataPropertyName = "Naturaleza"
        Me.Naturaleza.HeaderText = "Naturaleza"
        Me.Naturaleza.Name = "Naturaleza"
        Me.Naturaleza.ReadOnly = True
        '
        'Tipo
        '
        Me.Tipo.DataPropertyName = "Tipo"
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        '
        'Clave
        '
        Me.Clave.DataPropertyName = "Clave"
        Me.Clave.HeaderText = "Clave"
        Me.Clave.Name = "Clave"
        Me.Clave.ReadOnly = True
        '
        'Tipo_Sat
        '
        Me.Tipo_Sat.DataPropertyName = "Tipo_Sat"
        Me.Tipo_Sat.HeaderText = "Tipo_Sat"
        Me.Tipo_Sat.Name = "Tipo_Sat"
        Me.Tipo_Sat.ReadOnly = True
        '
        'Forma_SAT
        '
        Me.Forma_SAT.DataPropertyName = "Forma_SAT"
        Me.Forma_SAT.HeaderText = "Forma_SAT"
        Me.Forma_SAT.Name = "Forma_SAT"
        Me.Forma_SAT.ReadOnly = True
        '
        'Forma_Pago
        '
        Me.Forma_Pago.DataPropertyName = "Forma_Pago"
        Me.Forma_Pago.HeaderText = "Forma_Pago"
        Me.Forma_Pago.Name = "Forma_Pago"
        Me.Forma_Pago.ReadOnly = True
        '
        'Cuota
        '
        Me.Cuota.DataPropertyName = "Cuota"
        Me.Cuota.HeaderText = "Cuota"
        Me.Cuota.Name = "Cuota"
        Me.Cuota.ReadOnly = True
        '
        'Unidades
        '
        Me.Unidades.DataPropertyName = "Unidades"
        Me.Unidades.HeaderText = "Unidades"
        Me.Unidades.Name = "Unidades"
        Me.Unidades.ReadOnly = True
        '
        'Importe
        '
        Me.Importe.DataPropertyName = "Importe"
        Me.Importe.HeaderText = "Importe"
        Me.Importe.Name = "Importe"
        Me.Importe.ReadOnly = True
        '
        'Importe_Gravable
        '
        Me.Importe_Gravable.DataPropertyName = "Importe_Gravable"
        Me.Importe_Gravable.HeaderText = "Importe_Gravable"
        Me.Importe_Gravable.Name = "Importe_Gravable"
        Me.Importe_Gravable.ReadOnly = True
        '
        'Importe_Exento
        '
        Me.Importe_Exento.DataPropertyName = "Importe_Exento"
        Me.Importe_Exento.HeaderText = "Importe_Exento"
        Me.Importe_Exento.Name = "Importe_Exento"
        Me.Importe_Exento.ReadOnly = True
        '
        'Tipo_Otros_Pagos_Sat
        '
        Me.Tipo_Otros_Pagos_Sat.DataPropertyName = "Tipo_Otros_Pagos_Sat"
        Me.Tipo_Otros_Pagos_Sat.HeaderText = "Tipo_Otros_Pagos_Sat"
        Me.Tipo_Otros_Pagos_Sat.Name = "Tipo_Otros_Pagos_Sat"
        Me.Tipo_Otros_Pagos_Sat.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Peru
        Me.Label3.Location = New System.Drawing.Point(106, 55)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 16)
        Me.Label3.TabIndex = 566
        Me.Label3.Text = "Ejercicio"
        '
        'cboMes
        '
        Me.cboMes.BackColor = System.Drawing.Color.Khaki
        Me.cboMes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cboMes.Items.AddRange(New Object() {"ENERO", "FEBRERO", "MARZO", "ABRIL", "MAYO", "JUNIO", "JULIO", "AGOSTO", "SEPTIEMBRE", "OCTUBRE", "NOVIEMBRE", "DICIEMBRE"})
        Me.cboMes.Location = New System.Drawing.Point(183, 82)
        Me.cboMes.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMes.MaxLength = 20
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(165, 25)
        Me.cboMes.TabIndex = 569
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Peru
        Me.Label1.Location = New System.Drawing.Point(137, 88)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 568
        Me.Label1.Text = "Mes"
        '
        'txtEjercicio
        '
        Me.txtEjercicio.BackColor = System.Drawing.Color.Khaki
        Me.txtEjercicio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEjercicio.Location = New System.Drawing.Point(182, 50)
        Me.txtEjercicio.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEjercicio.MaxLength = 6
        Me.txtEjercicio.Name = "txtEjercicio"
        Me.txtEjercicio.Size = New System.Drawing.Size(165, 24)
        Me.txtEjercicio.TabIndex = 570
        Me.txtEjercicio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_Cancelar
        '
        Me.cmd_Cancelar.Location = New System.Drawing.Point(379, 86)
        Me.cmd_Cancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_Cancelar.Name = "cmd_Cancelar"
        Me.cmd_Cancelar.Size = New System.Drawing.Size(100, 28)
        Me.cmd_Cancelar.TabIndex = 571
        Me.cmd_Cancelar.Text = "Cancelar"
        Me.cmd_Cancelar.UseVisualStyleBackColor = True
        '
        'frmSincronizaMicrosip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 118)
        Me.Controls.Add(Me.pnlEncabezado)
        Me.Controls.Add(Me.Grid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSincronizaMicrosip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEncabezado.ResumeLayout(False)
        Me.pnlEncabezado.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As DataGridView
    Friend WithEvents cmdConsultar As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents pnlEncabezado As Panel
    Friend WithEvents Id_Empresa As DataGridViewTextBoxColumn
    Friend WithEvents Nomina_Id As DataGridViewTextBoxColumn
    Friend WithEvents Fecha_Pago As DataGridViewTextBoxColumn
    Friend WithEvents Pago_Nomina_Id As DataGridViewTextBoxColumn
    Friend WithEvents TIPO_NOM As DataGridViewTextBoxColumn
    Friend WithEvents DIAS_PERIODO As DataGridViewTextBoxColumn
    Friend WithEvents Empleado_Id As DataGridViewTextBoxColumn
    Friend WithEvents Numero As DataGridViewTextBoxColumn
    Friend WithEvents NSS As DataGridViewTextBoxColumn
    Friend WithEvents Apellido_Paterno As DataGridViewTextBoxColumn
    Friend WithEvents Apellido_Materno As DataGridViewTextBoxColumn
    Friend WithEvents Nombres As DataGridViewTextBoxColumn
    Friend WithEvents Concepto_No_Id As DataGridViewTextBoxColumn
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Naturaleza As DataGridViewTextBoxColumn
    Friend WithEvents Tipo As DataGridViewTextBoxColumn
    Friend WithEvents Clave As DataGridViewTextBoxColumn
    Friend WithEvents Tipo_Sat As DataGridViewTextBoxColumn
    Friend WithEvents Forma_SAT As DataGridViewTextBoxColumn
    Friend WithEvents Forma_Pago As DataGridViewTextBoxColumn
    Friend WithEvents Cuota As DataGridViewTextBoxColumn
    Friend WithEvents Unidades As DataGridViewTextBoxColumn
    Friend WithEvents Importe As DataGridViewTextBoxColumn
    Friend WithEvents Importe_Gravable As DataGridViewTextBoxColumn
    Friend WithEvents Importe_Exento As DataGridViewTextBoxColumn
    Friend WithEvents Tipo_Otros_Pagos_Sat As DataGridViewTextBoxColumn
    Friend WithEvents txtEjercicio As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label3 As Label
    Protected WithEvents cboMes As ComboBox
    Friend WithEvents cmd_Cancelar As Button
End Class
