<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Erp_Visor_Reportes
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
        Me.Visor = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.BtnExportarAExcel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Visor
        '
        Me.Visor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Visor.Location = New System.Drawing.Point(0, 30)
        Me.Visor.Name = "Visor"
        Me.Visor.Size = New System.Drawing.Size(984, 631)
        Me.Visor.TabIndex = 0
        '
        'BtnExportarAExcel
        '
        Me.BtnExportarAExcel.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnExportarAExcel.Location = New System.Drawing.Point(0, 0)
        Me.BtnExportarAExcel.Name = "BtnExportarAExcel"
        Me.BtnExportarAExcel.Size = New System.Drawing.Size(984, 30)
        Me.BtnExportarAExcel.TabIndex = 1
        Me.BtnExportarAExcel.Text = "Exportar a Excel"
        Me.BtnExportarAExcel.UseVisualStyleBackColor = True
        '
        'Erp_Visor_Reportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Visor)
        Me.Controls.Add(Me.BtnExportarAExcel)
        Me.Name = "Erp_Visor_Reportes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VISOR DE REPORTES"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Visor As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents BtnExportarAExcel As Button
End Class
