<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmEmpleadosConPermisos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.DGV_Permisos = New System.Windows.Forms.DataGridView()
        CType(Me.DGV_Permisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Permisos
        '
        Me.DGV_Permisos.AllowUserToAddRows = False
        Me.DGV_Permisos.AllowUserToDeleteRows = False
        Me.DGV_Permisos.AllowUserToResizeColumns = False
        Me.DGV_Permisos.AllowUserToResizeRows = False
        Me.DGV_Permisos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_Permisos.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Permisos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Permisos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_Permisos.GridColor = System.Drawing.Color.White
        Me.DGV_Permisos.Location = New System.Drawing.Point(0, 0)
        Me.DGV_Permisos.Name = "DGV_Permisos"
        Me.DGV_Permisos.RowHeadersVisible = False
        Me.DGV_Permisos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Permisos.Size = New System.Drawing.Size(730, 245)
        Me.DGV_Permisos.TabIndex = 4
        '
        'FrmEmpleadosConPermisos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(730, 245)
        Me.Controls.Add(Me.DGV_Permisos)
        Me.Name = "FrmEmpleadosConPermisos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Empleados"
        CType(Me.DGV_Permisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_Permisos As DataGridView
End Class
