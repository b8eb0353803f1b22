<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErpNominas_Cambiar_Fecha_Prestamo
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblActual = New System.Windows.Forms.Label()
        Me.LblNuevo = New System.Windows.Forms.Label()
        Me.LblPrestamo = New System.Windows.Forms.Label()
        Me.TxtPrestamo = New System.Windows.Forms.TextBox()
        Me.TxtPrestamoNew = New System.Windows.Forms.TextBox()
        Me.LblCodEmpleado = New System.Windows.Forms.Label()
        Me.TxtCodEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtCodEmpleadoNew = New System.Windows.Forms.TextBox()
        Me.LblNombreEmpleado = New System.Windows.Forms.Label()
        Me.TxtNombreEmpleado = New System.Windows.Forms.TextBox()
        Me.TxtNombreEmpleadoNew = New System.Windows.Forms.TextBox()
        Me.LblDescuento = New System.Windows.Forms.Label()
        Me.TxtDescuento = New System.Windows.Forms.TextBox()
        Me.TxtDescuentoNew = New System.Windows.Forms.TextBox()
        Me.LblFecha = New System.Windows.Forms.Label()
        Me.DpFecha = New System.Windows.Forms.DateTimePicker()
        Me.DpFechaNueva = New System.Windows.Forms.DateTimePicker()
        Me.CmdAceptar = New System.Windows.Forms.Button()
        Me.CmdCancela = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblActual
        '
        Me.LblActual.AutoSize = True
        Me.LblActual.Location = New System.Drawing.Point(110, 12)
        Me.LblActual.Name = "LblActual"
        Me.LblActual.Text = "DESCUENTO PROGRAMADO"
        '
        'LblNuevo
        '
        Me.LblNuevo.AutoSize = True
        Me.LblNuevo.Location = New System.Drawing.Point(400, 12)
        Me.LblNuevo.Name = "LblNuevo"
        Me.LblNuevo.Text = "NUEVA FECHA DE DESCUENTO"
        '
        'LblPrestamo
        '
        Me.LblPrestamo.AutoSize = True
        Me.LblPrestamo.Location = New System.Drawing.Point(15, 43)
        Me.LblPrestamo.Name = "LblPrestamo"
        Me.LblPrestamo.Text = "Movimiento"
        '
        'TxtPrestamo
        '
        Me.TxtPrestamo.Location = New System.Drawing.Point(110, 40)
        Me.TxtPrestamo.Name = "TxtPrestamo"
        Me.TxtPrestamo.ReadOnly = True
        Me.TxtPrestamo.Size = New System.Drawing.Size(110, 20)
        Me.TxtPrestamo.TabStop = False
        '
        'TxtPrestamoNew
        '
        Me.TxtPrestamoNew.Location = New System.Drawing.Point(400, 40)
        Me.TxtPrestamoNew.Name = "TxtPrestamoNew"
        Me.TxtPrestamoNew.ReadOnly = True
        Me.TxtPrestamoNew.Size = New System.Drawing.Size(110, 20)
        Me.TxtPrestamoNew.TabStop = False
        '
        'LblCodEmpleado
        '
        Me.LblCodEmpleado.AutoSize = True
        Me.LblCodEmpleado.Location = New System.Drawing.Point(15, 73)
        Me.LblCodEmpleado.Name = "LblCodEmpleado"
        Me.LblCodEmpleado.Text = "Empleado"
        '
        'TxtCodEmpleado
        '
        Me.TxtCodEmpleado.Location = New System.Drawing.Point(110, 70)
        Me.TxtCodEmpleado.Name = "TxtCodEmpleado"
        Me.TxtCodEmpleado.ReadOnly = True
        Me.TxtCodEmpleado.Size = New System.Drawing.Size(110, 20)
        Me.TxtCodEmpleado.TabStop = False
        '
        'TxtCodEmpleadoNew
        '
        Me.TxtCodEmpleadoNew.Location = New System.Drawing.Point(400, 70)
        Me.TxtCodEmpleadoNew.Name = "TxtCodEmpleadoNew"
        Me.TxtCodEmpleadoNew.ReadOnly = True
        Me.TxtCodEmpleadoNew.Size = New System.Drawing.Size(110, 20)
        Me.TxtCodEmpleadoNew.TabStop = False
        '
        'LblNombreEmpleado
        '
        Me.LblNombreEmpleado.AutoSize = True
        Me.LblNombreEmpleado.Location = New System.Drawing.Point(15, 103)
        Me.LblNombreEmpleado.Name = "LblNombreEmpleado"
        Me.LblNombreEmpleado.Text = "Nombre"
        '
        'TxtNombreEmpleado
        '
        Me.TxtNombreEmpleado.Location = New System.Drawing.Point(110, 100)
        Me.TxtNombreEmpleado.Name = "TxtNombreEmpleado"
        Me.TxtNombreEmpleado.ReadOnly = True
        Me.TxtNombreEmpleado.Size = New System.Drawing.Size(260, 20)
        Me.TxtNombreEmpleado.TabStop = False
        '
        'TxtNombreEmpleadoNew
        '
        Me.TxtNombreEmpleadoNew.Location = New System.Drawing.Point(400, 100)
        Me.TxtNombreEmpleadoNew.Name = "TxtNombreEmpleadoNew"
        Me.TxtNombreEmpleadoNew.ReadOnly = True
        Me.TxtNombreEmpleadoNew.Size = New System.Drawing.Size(260, 20)
        Me.TxtNombreEmpleadoNew.TabStop = False
        '
        'LblDescuento
        '
        Me.LblDescuento.AutoSize = True
        Me.LblDescuento.Location = New System.Drawing.Point(15, 133)
        Me.LblDescuento.Name = "LblDescuento"
        Me.LblDescuento.Text = "Descuento"
        '
        'TxtDescuento
        '
        Me.TxtDescuento.Location = New System.Drawing.Point(110, 130)
        Me.TxtDescuento.Name = "TxtDescuento"
        Me.TxtDescuento.ReadOnly = True
        Me.TxtDescuento.Size = New System.Drawing.Size(110, 20)
        Me.TxtDescuento.TabStop = False
        '
        'TxtDescuentoNew
        '
        Me.TxtDescuentoNew.Location = New System.Drawing.Point(400, 130)
        Me.TxtDescuentoNew.Name = "TxtDescuentoNew"
        Me.TxtDescuentoNew.ReadOnly = True
        Me.TxtDescuentoNew.Size = New System.Drawing.Size(110, 20)
        Me.TxtDescuentoNew.TabStop = False
        '
        'LblFecha
        '
        Me.LblFecha.AutoSize = True
        Me.LblFecha.Location = New System.Drawing.Point(15, 163)
        Me.LblFecha.Name = "LblFecha"
        Me.LblFecha.Text = "Fecha"
        '
        'DpFecha
        '
        Me.DpFecha.Enabled = False
        Me.DpFecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFecha.Location = New System.Drawing.Point(110, 160)
        Me.DpFecha.Name = "DpFecha"
        Me.DpFecha.Size = New System.Drawing.Size(110, 20)
        Me.DpFecha.TabIndex = 0
        '
        'DpFechaNueva
        '
        Me.DpFechaNueva.Enabled = True
        Me.DpFechaNueva.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DpFechaNueva.Location = New System.Drawing.Point(400, 160)
        Me.DpFechaNueva.Name = "DpFechaNueva"
        Me.DpFechaNueva.Size = New System.Drawing.Size(110, 20)
        Me.DpFechaNueva.TabIndex = 0
        '
        'CmdAceptar
        '
        Me.CmdAceptar.Location = New System.Drawing.Point(400, 205)
        Me.CmdAceptar.Name = "CmdAceptar"
        Me.CmdAceptar.Size = New System.Drawing.Size(110, 30)
        Me.CmdAceptar.TabIndex = 1
        Me.CmdAceptar.Text = "&Aceptar"
        Me.CmdAceptar.UseVisualStyleBackColor = True
        '
        'CmdCancela
        '
        Me.CmdCancela.Location = New System.Drawing.Point(550, 205)
        Me.CmdCancela.Name = "CmdCancela"
        Me.CmdCancela.Size = New System.Drawing.Size(110, 30)
        Me.CmdCancela.TabIndex = 2
        Me.CmdCancela.Text = "&Cancelar"
        Me.CmdCancela.UseVisualStyleBackColor = True
        '
        'ErpNominas_Cambiar_Fecha_Prestamo
        '
        Me.AcceptButton = Me.CmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancela
        Me.ClientSize = New System.Drawing.Size(690, 250)
        Me.Controls.Add(Me.LblActual)
        Me.Controls.Add(Me.LblNuevo)
        Me.Controls.Add(Me.LblPrestamo)
        Me.Controls.Add(Me.TxtPrestamo)
        Me.Controls.Add(Me.TxtPrestamoNew)
        Me.Controls.Add(Me.LblCodEmpleado)
        Me.Controls.Add(Me.TxtCodEmpleado)
        Me.Controls.Add(Me.TxtCodEmpleadoNew)
        Me.Controls.Add(Me.LblNombreEmpleado)
        Me.Controls.Add(Me.TxtNombreEmpleado)
        Me.Controls.Add(Me.TxtNombreEmpleadoNew)
        Me.Controls.Add(Me.LblDescuento)
        Me.Controls.Add(Me.TxtDescuento)
        Me.Controls.Add(Me.TxtDescuentoNew)
        Me.Controls.Add(Me.LblFecha)
        Me.Controls.Add(Me.DpFecha)
        Me.Controls.Add(Me.DpFechaNueva)
        Me.Controls.Add(Me.CmdAceptar)
        Me.Controls.Add(Me.CmdCancela)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErpNominas_Cambiar_Fecha_Prestamo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CAMBIAR LA FECHA DEL DESCUENTO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblActual As System.Windows.Forms.Label
    Friend WithEvents LblNuevo As System.Windows.Forms.Label
    Friend WithEvents LblPrestamo As System.Windows.Forms.Label
    Friend WithEvents TxtPrestamo As System.Windows.Forms.TextBox
    Friend WithEvents TxtPrestamoNew As System.Windows.Forms.TextBox
    Friend WithEvents LblCodEmpleado As System.Windows.Forms.Label
    Friend WithEvents TxtCodEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents TxtCodEmpleadoNew As System.Windows.Forms.TextBox
    Friend WithEvents LblNombreEmpleado As System.Windows.Forms.Label
    Friend WithEvents TxtNombreEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents TxtNombreEmpleadoNew As System.Windows.Forms.TextBox
    Friend WithEvents LblDescuento As System.Windows.Forms.Label
    Friend WithEvents TxtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents TxtDescuentoNew As System.Windows.Forms.TextBox
    Friend WithEvents LblFecha As System.Windows.Forms.Label
    Friend WithEvents DpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents DpFechaNueva As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdAceptar As System.Windows.Forms.Button
    Friend WithEvents CmdCancela As System.Windows.Forms.Button
End Class
