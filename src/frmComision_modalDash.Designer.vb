<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComision_modalDash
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreMes = New System.Windows.Forms.TextBox()
        Me.txtAgente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPosicion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZona = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRealAgenda = New System.Windows.Forms.TextBox()
        Me.TxtObjAgenda = New System.Windows.Forms.TextBox()
        Me.txtCumplimientoAgenda = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtCenCumpl = New System.Windows.Forms.TextBox()
        Me.TxtCenObj = New System.Windows.Forms.TextBox()
        Me.TxtCenReal = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtCotCumpl = New System.Windows.Forms.TextBox()
        Me.TxtCotObj = New System.Windows.Forms.TextBox()
        Me.TxtCotReal = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtPrecCumpl = New System.Windows.Forms.TextBox()
        Me.TxtPrecObj = New System.Windows.Forms.TextBox()
        Me.TxtPrecReal = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtCInfCumpl = New System.Windows.Forms.TextBox()
        Me.TxtCInfObj = New System.Windows.Forms.TextBox()
        Me.TxtCInfReal = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtCapCumpl = New System.Windows.Forms.TextBox()
        Me.TxtCapObj = New System.Windows.Forms.TextBox()
        Me.TxtCapReal = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtCobCumpl = New System.Windows.Forms.TextBox()
        Me.TxtCobObj = New System.Windows.Forms.TextBox()
        Me.TxtCobReal = New System.Windows.Forms.TextBox()
        Me.lbl_Cobranza = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTotalCumplimiento = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_boost = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TxtImpCaptada = New System.Windows.Forms.TextBox()
        Me.TxtImpAsignada = New System.Windows.Forms.TextBox()
        Me.txtImporteTotal = New System.Windows.Forms.TextBox()
        Me.TxtImpPropia = New System.Windows.Forms.TextBox()
        Me.txtLtsCaptado = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLtsAsignado = New System.Windows.Forms.TextBox()
        Me.txtVolumenTotal = New System.Windows.Forms.TextBox()
        Me.txtLtsPropio = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtRetribucionTot = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSueldoFijo = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtComisionBase = New System.Windows.Forms.TextBox()
        Me.BtnExporta_a_Excel = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cmb_Perido_Obj = New System.Windows.Forms.ComboBox()
        Me.cmb_Ejercicio_Obj = New System.Windows.Forms.ComboBox()
        Me.btn_Congelar = New System.Windows.Forms.Button()
        Me.brtn_Cerrar = New System.Windows.Forms.Button()
        Me.btnExpand = New System.Windows.Forms.Button()
        Me.Cpb_Kpi = New misaNix.CircularProgressBar()
        Me.Cpb_Volumen = New misaNix.CircularProgressBar()
        Me.PnlBase = New System.Windows.Forms.Panel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mes"
        '
        'txtNombreMes
        '
        Me.txtNombreMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreMes.Location = New System.Drawing.Point(13, 37)
        Me.txtNombreMes.Name = "txtNombreMes"
        Me.txtNombreMes.ReadOnly = True
        Me.txtNombreMes.Size = New System.Drawing.Size(100, 21)
        Me.txtNombreMes.TabIndex = 1
        Me.txtNombreMes.Text = "-"
        '
        'txtAgente
        '
        Me.txtAgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgente.Location = New System.Drawing.Point(120, 37)
        Me.txtAgente.Name = "txtAgente"
        Me.txtAgente.ReadOnly = True
        Me.txtAgente.Size = New System.Drawing.Size(296, 21)
        Me.txtAgente.TabIndex = 3
        Me.txtAgente.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(117, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Agente"
        '
        'txtPosicion
        '
        Me.txtPosicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosicion.Location = New System.Drawing.Point(13, 80)
        Me.txtPosicion.Name = "txtPosicion"
        Me.txtPosicion.ReadOnly = True
        Me.txtPosicion.Size = New System.Drawing.Size(100, 21)
        Me.txtPosicion.TabIndex = 5
        Me.txtPosicion.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Posición"
        '
        'txtZona
        '
        Me.txtZona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZona.Location = New System.Drawing.Point(120, 80)
        Me.txtZona.Name = "txtZona"
        Me.txtZona.ReadOnly = True
        Me.txtZona.Size = New System.Drawing.Size(100, 21)
        Me.txtZona.TabIndex = 7
        Me.txtZona.Text = "-"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(117, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Zona"
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(316, 80)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(100, 21)
        Me.TextBox5.TabIndex = 9
        Me.TextBox5.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(313, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Promedio Mensal"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(615, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 26)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Cumplimiento de " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      Volumen"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(744, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 26)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Cumplimiento de " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        KPI's"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(14, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 15)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Cumplimiento de Agenda"
        '
        'txtRealAgenda
        '
        Me.txtRealAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRealAgenda.ForeColor = System.Drawing.Color.Magenta
        Me.txtRealAgenda.Location = New System.Drawing.Point(166, 35)
        Me.txtRealAgenda.Name = "txtRealAgenda"
        Me.txtRealAgenda.Size = New System.Drawing.Size(87, 21)
        Me.txtRealAgenda.TabIndex = 16
        Me.txtRealAgenda.Text = "0"
        Me.txtRealAgenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtObjAgenda
        '
        Me.TxtObjAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtObjAgenda.ForeColor = System.Drawing.Color.Red
        Me.TxtObjAgenda.Location = New System.Drawing.Point(271, 35)
        Me.TxtObjAgenda.Name = "TxtObjAgenda"
        Me.TxtObjAgenda.Size = New System.Drawing.Size(87, 21)
        Me.TxtObjAgenda.TabIndex = 17
        Me.TxtObjAgenda.Text = "0"
        Me.TxtObjAgenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCumplimientoAgenda
        '
        Me.txtCumplimientoAgenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCumplimientoAgenda.ForeColor = System.Drawing.Color.Blue
        Me.txtCumplimientoAgenda.Location = New System.Drawing.Point(386, 35)
        Me.txtCumplimientoAgenda.Name = "txtCumplimientoAgenda"
        Me.txtCumplimientoAgenda.Size = New System.Drawing.Size(66, 21)
        Me.txtCumplimientoAgenda.TabIndex = 18
        Me.txtCumplimientoAgenda.Text = "0%"
        Me.txtCumplimientoAgenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Magenta
        Me.Label10.Location = New System.Drawing.Point(192, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Real"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(285, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Objetivo"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(372, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 15)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Cumplimiento"
        '
        'TxtCenCumpl
        '
        Me.TxtCenCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCenCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtCenCumpl.Location = New System.Drawing.Point(386, 62)
        Me.TxtCenCumpl.Name = "TxtCenCumpl"
        Me.TxtCenCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtCenCumpl.TabIndex = 25
        Me.TxtCenCumpl.Text = "0%"
        Me.TxtCenCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCenObj
        '
        Me.TxtCenObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCenObj.ForeColor = System.Drawing.Color.Red
        Me.TxtCenObj.Location = New System.Drawing.Point(271, 62)
        Me.TxtCenObj.Name = "TxtCenObj"
        Me.TxtCenObj.Size = New System.Drawing.Size(87, 20)
        Me.TxtCenObj.TabIndex = 24
        Me.TxtCenObj.Text = "0"
        Me.TxtCenObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCenReal
        '
        Me.TxtCenReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCenReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtCenReal.Location = New System.Drawing.Point(166, 62)
        Me.TxtCenReal.Name = "TxtCenReal"
        Me.TxtCenReal.Size = New System.Drawing.Size(87, 20)
        Me.TxtCenReal.TabIndex = 23
        Me.TxtCenReal.Text = "0"
        Me.TxtCenReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(14, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(111, 15)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Censos y Aperturas"
        '
        'TxtCotCumpl
        '
        Me.TxtCotCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCotCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtCotCumpl.Location = New System.Drawing.Point(386, 89)
        Me.TxtCotCumpl.Name = "TxtCotCumpl"
        Me.TxtCotCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtCotCumpl.TabIndex = 29
        Me.TxtCotCumpl.Text = "0%"
        Me.TxtCotCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCotObj
        '
        Me.TxtCotObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCotObj.ForeColor = System.Drawing.Color.Red
        Me.TxtCotObj.Location = New System.Drawing.Point(271, 89)
        Me.TxtCotObj.Name = "TxtCotObj"
        Me.TxtCotObj.Size = New System.Drawing.Size(87, 21)
        Me.TxtCotObj.TabIndex = 28
        Me.TxtCotObj.Text = "0"
        Me.TxtCotObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCotReal
        '
        Me.TxtCotReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCotReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtCotReal.Location = New System.Drawing.Point(166, 89)
        Me.TxtCotReal.Name = "TxtCotReal"
        Me.TxtCotReal.Size = New System.Drawing.Size(87, 21)
        Me.TxtCotReal.TabIndex = 27
        Me.TxtCotReal.Text = "0"
        Me.TxtCotReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 15)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Cotizaciones"
        '
        'TxtPrecCumpl
        '
        Me.TxtPrecCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrecCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtPrecCumpl.Location = New System.Drawing.Point(386, 143)
        Me.TxtPrecCumpl.Name = "TxtPrecCumpl"
        Me.TxtPrecCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtPrecCumpl.TabIndex = 37
        Me.TxtPrecCumpl.Text = "0%"
        Me.TxtPrecCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPrecObj
        '
        Me.TxtPrecObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrecObj.ForeColor = System.Drawing.Color.Red
        Me.TxtPrecObj.Location = New System.Drawing.Point(271, 143)
        Me.TxtPrecObj.Name = "TxtPrecObj"
        Me.TxtPrecObj.Size = New System.Drawing.Size(87, 21)
        Me.TxtPrecObj.TabIndex = 36
        Me.TxtPrecObj.Text = "0"
        Me.TxtPrecObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtPrecReal
        '
        Me.TxtPrecReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPrecReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtPrecReal.Location = New System.Drawing.Point(166, 143)
        Me.TxtPrecReal.Name = "TxtPrecReal"
        Me.TxtPrecReal.Size = New System.Drawing.Size(87, 21)
        Me.TxtPrecReal.TabIndex = 35
        Me.TxtPrecReal.Text = "0"
        Me.TxtPrecReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(14, 143)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 15)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Precio Promedio"
        '
        'TxtCInfCumpl
        '
        Me.TxtCInfCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCInfCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtCInfCumpl.Location = New System.Drawing.Point(386, 116)
        Me.TxtCInfCumpl.Name = "TxtCInfCumpl"
        Me.TxtCInfCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtCInfCumpl.TabIndex = 33
        Me.TxtCInfCumpl.Text = "0%"
        Me.TxtCInfCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCInfObj
        '
        Me.TxtCInfObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCInfObj.ForeColor = System.Drawing.Color.Red
        Me.TxtCInfObj.Location = New System.Drawing.Point(271, 116)
        Me.TxtCInfObj.Name = "TxtCInfObj"
        Me.TxtCInfObj.Size = New System.Drawing.Size(87, 20)
        Me.TxtCInfObj.TabIndex = 32
        Me.TxtCInfObj.Text = "0"
        Me.TxtCInfObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCInfReal
        '
        Me.TxtCInfReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCInfReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtCInfReal.Location = New System.Drawing.Point(166, 116)
        Me.TxtCInfReal.Name = "TxtCInfReal"
        Me.TxtCInfReal.Size = New System.Drawing.Size(87, 20)
        Me.TxtCInfReal.TabIndex = 31
        Me.TxtCInfReal.Text = "0"
        Me.TxtCInfReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(14, 115)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 15)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Control de Info."
        '
        'TxtCapCumpl
        '
        Me.TxtCapCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCapCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtCapCumpl.Location = New System.Drawing.Point(386, 197)
        Me.TxtCapCumpl.Name = "TxtCapCumpl"
        Me.TxtCapCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtCapCumpl.TabIndex = 45
        Me.TxtCapCumpl.Text = "0%"
        Me.TxtCapCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCapObj
        '
        Me.TxtCapObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCapObj.ForeColor = System.Drawing.Color.Red
        Me.TxtCapObj.Location = New System.Drawing.Point(271, 197)
        Me.TxtCapObj.Name = "TxtCapObj"
        Me.TxtCapObj.Size = New System.Drawing.Size(87, 21)
        Me.TxtCapObj.TabIndex = 44
        Me.TxtCapObj.Text = "0"
        Me.TxtCapObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCapReal
        '
        Me.TxtCapReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCapReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtCapReal.Location = New System.Drawing.Point(166, 197)
        Me.TxtCapReal.Name = "TxtCapReal"
        Me.TxtCapReal.Size = New System.Drawing.Size(87, 21)
        Me.TxtCapReal.TabIndex = 43
        Me.TxtCapReal.Text = "0"
        Me.TxtCapReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(14, 196)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(91, 15)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Capacitaciones"
        '
        'TxtCobCumpl
        '
        Me.TxtCobCumpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCobCumpl.ForeColor = System.Drawing.Color.Blue
        Me.TxtCobCumpl.Location = New System.Drawing.Point(386, 170)
        Me.TxtCobCumpl.Name = "TxtCobCumpl"
        Me.TxtCobCumpl.Size = New System.Drawing.Size(66, 21)
        Me.TxtCobCumpl.TabIndex = 41
        Me.TxtCobCumpl.Text = "0%"
        Me.TxtCobCumpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCobObj
        '
        Me.TxtCobObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCobObj.ForeColor = System.Drawing.Color.Red
        Me.TxtCobObj.Location = New System.Drawing.Point(271, 170)
        Me.TxtCobObj.Name = "TxtCobObj"
        Me.TxtCobObj.Size = New System.Drawing.Size(87, 20)
        Me.TxtCobObj.TabIndex = 40
        Me.TxtCobObj.Text = "0"
        Me.TxtCobObj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtCobReal
        '
        Me.TxtCobReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TxtCobReal.ForeColor = System.Drawing.Color.Magenta
        Me.TxtCobReal.Location = New System.Drawing.Point(166, 170)
        Me.TxtCobReal.Name = "TxtCobReal"
        Me.TxtCobReal.Size = New System.Drawing.Size(87, 20)
        Me.TxtCobReal.TabIndex = 39
        Me.TxtCobReal.Text = "0"
        Me.TxtCobReal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_Cobranza
        '
        Me.lbl_Cobranza.AutoSize = True
        Me.lbl_Cobranza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Cobranza.Location = New System.Drawing.Point(14, 169)
        Me.lbl_Cobranza.Name = "lbl_Cobranza"
        Me.lbl_Cobranza.Size = New System.Drawing.Size(60, 15)
        Me.lbl_Cobranza.TabIndex = 38
        Me.lbl_Cobranza.Text = "Cobranza"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtTotalCumplimiento)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtCapCumpl)
        Me.GroupBox1.Controls.Add(Me.txtRealAgenda)
        Me.GroupBox1.Controls.Add(Me.TxtCapObj)
        Me.GroupBox1.Controls.Add(Me.TxtObjAgenda)
        Me.GroupBox1.Controls.Add(Me.TxtCapReal)
        Me.GroupBox1.Controls.Add(Me.txtCumplimientoAgenda)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtCobCumpl)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TxtCobObj)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtCobReal)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lbl_Cobranza)
        Me.GroupBox1.Controls.Add(Me.TxtCenReal)
        Me.GroupBox1.Controls.Add(Me.TxtPrecCumpl)
        Me.GroupBox1.Controls.Add(Me.TxtCenObj)
        Me.GroupBox1.Controls.Add(Me.TxtPrecObj)
        Me.GroupBox1.Controls.Add(Me.TxtCenCumpl)
        Me.GroupBox1.Controls.Add(Me.TxtPrecReal)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TxtCotReal)
        Me.GroupBox1.Controls.Add(Me.TxtCInfCumpl)
        Me.GroupBox1.Controls.Add(Me.TxtCotObj)
        Me.GroupBox1.Controls.Add(Me.TxtCInfObj)
        Me.GroupBox1.Controls.Add(Me.TxtCotCumpl)
        Me.GroupBox1.Controls.Add(Me.TxtCInfReal)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 139)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 295)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Desglose de cumplimiento"
        '
        'txtTotalCumplimiento
        '
        Me.txtTotalCumplimiento.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTotalCumplimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCumplimiento.ForeColor = System.Drawing.Color.Black
        Me.txtTotalCumplimiento.Location = New System.Drawing.Point(386, 228)
        Me.txtTotalCumplimiento.Name = "txtTotalCumplimiento"
        Me.txtTotalCumplimiento.Size = New System.Drawing.Size(66, 21)
        Me.txtTotalCumplimiento.TabIndex = 46
        Me.txtTotalCumplimiento.Text = "0%"
        Me.txtTotalCumplimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.lbl_boost)
        Me.GroupBox2.Controls.Add(Me.Panel6)
        Me.GroupBox2.Controls.Add(Me.Panel8)
        Me.GroupBox2.Controls.Add(Me.TxtImpCaptada)
        Me.GroupBox2.Controls.Add(Me.TxtImpAsignada)
        Me.GroupBox2.Controls.Add(Me.txtImporteTotal)
        Me.GroupBox2.Controls.Add(Me.TxtImpPropia)
        Me.GroupBox2.Controls.Add(Me.txtLtsCaptado)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtLtsAsignado)
        Me.GroupBox2.Controls.Add(Me.txtVolumenTotal)
        Me.GroupBox2.Controls.Add(Me.txtLtsPropio)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.TxtRetribucionTot)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.txtSueldoFijo)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TxtComisionBase)
        Me.GroupBox2.Location = New System.Drawing.Point(512, 139)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(401, 249)
        Me.GroupBox2.TabIndex = 47
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Desglose de Volumen y Retribucion"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gray
        Me.Panel5.Location = New System.Drawing.Point(160, 146)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(2, 22)
        Me.Panel5.TabIndex = 42
        '
        'lbl_boost
        '
        Me.lbl_boost.AutoSize = True
        Me.lbl_boost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_boost.ForeColor = System.Drawing.Color.Red
        Me.lbl_boost.Location = New System.Drawing.Point(365, 53)
        Me.lbl_boost.Name = "lbl_boost"
        Me.lbl_boost.Size = New System.Drawing.Size(20, 13)
        Me.lbl_boost.TabIndex = 453
        Me.lbl_boost.Text = "x1"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gray
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Location = New System.Drawing.Point(160, 97)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(2, 23)
        Me.Panel6.TabIndex = 41
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gray
        Me.Panel7.Location = New System.Drawing.Point(0, 46)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(2, 73)
        Me.Panel7.TabIndex = 39
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gray
        Me.Panel8.Location = New System.Drawing.Point(160, 39)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(2, 32)
        Me.Panel8.TabIndex = 40
        '
        'TxtImpCaptada
        '
        Me.TxtImpCaptada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImpCaptada.Location = New System.Drawing.Point(153, 170)
        Me.TxtImpCaptada.Name = "TxtImpCaptada"
        Me.TxtImpCaptada.ReadOnly = True
        Me.TxtImpCaptada.Size = New System.Drawing.Size(100, 21)
        Me.TxtImpCaptada.TabIndex = 22
        Me.TxtImpCaptada.Text = "0"
        '
        'TxtImpAsignada
        '
        Me.TxtImpAsignada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImpAsignada.Location = New System.Drawing.Point(153, 122)
        Me.TxtImpAsignada.Name = "TxtImpAsignada"
        Me.TxtImpAsignada.ReadOnly = True
        Me.TxtImpAsignada.Size = New System.Drawing.Size(100, 21)
        Me.TxtImpAsignada.TabIndex = 20
        Me.TxtImpAsignada.Text = "0"
        '
        'txtImporteTotal
        '
        Me.txtImporteTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtImporteTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImporteTotal.Location = New System.Drawing.Point(153, 20)
        Me.txtImporteTotal.Name = "txtImporteTotal"
        Me.txtImporteTotal.ReadOnly = True
        Me.txtImporteTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtImporteTotal.TabIndex = 1
        Me.txtImporteTotal.Text = "$ 0"
        Me.txtImporteTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtImpPropia
        '
        Me.TxtImpPropia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtImpPropia.Location = New System.Drawing.Point(153, 74)
        Me.TxtImpPropia.Name = "TxtImpPropia"
        Me.TxtImpPropia.ReadOnly = True
        Me.TxtImpPropia.Size = New System.Drawing.Size(100, 21)
        Me.TxtImpPropia.TabIndex = 18
        Me.TxtImpPropia.Text = "0"
        '
        'txtLtsCaptado
        '
        Me.txtLtsCaptado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLtsCaptado.Location = New System.Drawing.Point(20, 170)
        Me.txtLtsCaptado.Name = "txtLtsCaptado"
        Me.txtLtsCaptado.ReadOnly = True
        Me.txtLtsCaptado.Size = New System.Drawing.Size(100, 21)
        Me.txtLtsCaptado.TabIndex = 16
        Me.txtLtsCaptado.Text = "0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(29, 145)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Volumen Asignado"
        '
        'txtLtsAsignado
        '
        Me.txtLtsAsignado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLtsAsignado.Location = New System.Drawing.Point(20, 122)
        Me.txtLtsAsignado.Name = "txtLtsAsignado"
        Me.txtLtsAsignado.ReadOnly = True
        Me.txtLtsAsignado.Size = New System.Drawing.Size(100, 21)
        Me.txtLtsAsignado.TabIndex = 14
        Me.txtLtsAsignado.Text = "0"
        '
        'txtVolumenTotal
        '
        Me.txtVolumenTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtVolumenTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolumenTotal.Location = New System.Drawing.Point(20, 20)
        Me.txtVolumenTotal.Name = "txtVolumenTotal"
        Me.txtVolumenTotal.ReadOnly = True
        Me.txtVolumenTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtVolumenTotal.TabIndex = 0
        Me.txtVolumenTotal.Text = "0 lts"
        Me.txtVolumenTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLtsPropio
        '
        Me.txtLtsPropio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLtsPropio.Location = New System.Drawing.Point(20, 74)
        Me.txtLtsPropio.Name = "txtLtsPropio"
        Me.txtLtsPropio.ReadOnly = True
        Me.txtLtsPropio.Size = New System.Drawing.Size(100, 21)
        Me.txtLtsPropio.TabIndex = 12
        Me.txtLtsPropio.Text = "0"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Location = New System.Drawing.Point(26, 146)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(2, 22)
        Me.Panel4.TabIndex = 39
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(26, 97)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 23)
        Me.Panel2.TabIndex = 38
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Location = New System.Drawing.Point(0, 46)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(2, 73)
        Me.Panel3.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Location = New System.Drawing.Point(26, 39)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 32)
        Me.Panel1.TabIndex = 37
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(298, 170)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(88, 13)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Retribucion Total"
        '
        'TxtRetribucionTot
        '
        Me.TxtRetribucionTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtRetribucionTot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRetribucionTot.ForeColor = System.Drawing.Color.White
        Me.TxtRetribucionTot.Location = New System.Drawing.Point(283, 150)
        Me.TxtRetribucionTot.Name = "TxtRetribucionTot"
        Me.TxtRetribucionTot.ReadOnly = True
        Me.TxtRetribucionTot.Size = New System.Drawing.Size(100, 20)
        Me.TxtRetribucionTot.TabIndex = 26
        Me.TxtRetribucionTot.Text = "$ 0"
        Me.TxtRetribucionTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(327, 121)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Sueldo Fijo"
        '
        'txtSueldoFijo
        '
        Me.txtSueldoFijo.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.txtSueldoFijo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSueldoFijo.Location = New System.Drawing.Point(283, 101)
        Me.txtSueldoFijo.Name = "txtSueldoFijo"
        Me.txtSueldoFijo.ReadOnly = True
        Me.txtSueldoFijo.Size = New System.Drawing.Size(100, 20)
        Me.txtSueldoFijo.TabIndex = 24
        Me.txtSueldoFijo.Text = "$ 0"
        Me.txtSueldoFijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(197, 192)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "$ Captado"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(195, 144)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "$ Asignado"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(210, 96)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(46, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "$ Propio"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(31, 192)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(91, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Volumen Captado"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(45, 96)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(81, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Volumen Propio"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(312, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "Variable + Boost"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(182, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Total Volumen"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(51, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Total Volumen"
        '
        'TxtComisionBase
        '
        Me.TxtComisionBase.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TxtComisionBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtComisionBase.Location = New System.Drawing.Point(283, 20)
        Me.TxtComisionBase.Name = "TxtComisionBase"
        Me.TxtComisionBase.ReadOnly = True
        Me.TxtComisionBase.Size = New System.Drawing.Size(100, 20)
        Me.TxtComisionBase.TabIndex = 2
        Me.TxtComisionBase.Text = "$ 0"
        Me.TxtComisionBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnExporta_a_Excel
        '
        Me.BtnExporta_a_Excel.BackColor = System.Drawing.Color.Honeydew
        Me.BtnExporta_a_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BtnExporta_a_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnExporta_a_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnExporta_a_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExporta_a_Excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExporta_a_Excel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnExporta_a_Excel.Location = New System.Drawing.Point(813, 394)
        Me.BtnExporta_a_Excel.Name = "BtnExporta_a_Excel"
        Me.BtnExporta_a_Excel.Size = New System.Drawing.Size(100, 36)
        Me.BtnExporta_a_Excel.TabIndex = 450
        Me.BtnExporta_a_Excel.Text = "Exportar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Informacion"
        Me.BtnExporta_a_Excel.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(425, 65)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(26, 13)
        Me.Label29.TabIndex = 681
        Me.Label29.Text = "Mes"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(425, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 680
        Me.Label30.Text = "Ejercicio"
        '
        'cmb_Perido_Obj
        '
        Me.cmb_Perido_Obj.BackColor = System.Drawing.Color.White
        Me.cmb_Perido_Obj.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Perido_Obj.FormattingEnabled = True
        Me.cmb_Perido_Obj.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.cmb_Perido_Obj.Location = New System.Drawing.Point(422, 80)
        Me.cmb_Perido_Obj.Name = "cmb_Perido_Obj"
        Me.cmb_Perido_Obj.Size = New System.Drawing.Size(86, 21)
        Me.cmb_Perido_Obj.TabIndex = 679
        '
        'cmb_Ejercicio_Obj
        '
        Me.cmb_Ejercicio_Obj.BackColor = System.Drawing.Color.White
        Me.cmb_Ejercicio_Obj.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Ejercicio_Obj.FormattingEnabled = True
        Me.cmb_Ejercicio_Obj.Location = New System.Drawing.Point(422, 40)
        Me.cmb_Ejercicio_Obj.MaxLength = 4
        Me.cmb_Ejercicio_Obj.Name = "cmb_Ejercicio_Obj"
        Me.cmb_Ejercicio_Obj.Size = New System.Drawing.Size(86, 21)
        Me.cmb_Ejercicio_Obj.TabIndex = 678
        '
        'btn_Congelar
        '
        Me.btn_Congelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Congelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Congelar.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Congelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btn_Congelar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Congelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Congelar.Location = New System.Drawing.Point(512, 394)
        Me.btn_Congelar.Name = "btn_Congelar"
        Me.btn_Congelar.Size = New System.Drawing.Size(295, 36)
        Me.btn_Congelar.TabIndex = 682
        Me.btn_Congelar.Text = "Generar Edo. Comision"
        Me.btn_Congelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Congelar.UseVisualStyleBackColor = False
        '
        'brtn_Cerrar
        '
        Me.brtn_Cerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.brtn_Cerrar.Location = New System.Drawing.Point(897, 4)
        Me.brtn_Cerrar.Name = "brtn_Cerrar"
        Me.brtn_Cerrar.Size = New System.Drawing.Size(33, 23)
        Me.brtn_Cerrar.TabIndex = 683
        Me.brtn_Cerrar.Text = "X"
        Me.brtn_Cerrar.UseVisualStyleBackColor = True
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(859, 4)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(33, 23)
        Me.btnExpand.TabIndex = 684
        Me.btnExpand.Text = "[  ]"
        Me.btnExpand.UseVisualStyleBackColor = True
        '
        'Cpb_Kpi
        '
        Me.Cpb_Kpi.CircleBackColor = System.Drawing.Color.LightGray
        Me.Cpb_Kpi.LineWidth = 15
        Me.Cpb_Kpi.Location = New System.Drawing.Point(743, 4)
        Me.Cpb_Kpi.Maximum = 100
        Me.Cpb_Kpi.Minimum = 0
        Me.Cpb_Kpi.Name = "Cpb_Kpi"
        Me.Cpb_Kpi.ProgressColor = System.Drawing.Color.Fuchsia
        Me.Cpb_Kpi.Size = New System.Drawing.Size(110, 100)
        Me.Cpb_Kpi.TabIndex = 452
        Me.Cpb_Kpi.Text = "CircularProgressBar4"
        Me.Cpb_Kpi.Value = 0
        '
        'Cpb_Volumen
        '
        Me.Cpb_Volumen.CircleBackColor = System.Drawing.Color.LightGray
        Me.Cpb_Volumen.LineWidth = 15
        Me.Cpb_Volumen.Location = New System.Drawing.Point(613, 4)
        Me.Cpb_Volumen.Maximum = 100
        Me.Cpb_Volumen.Minimum = 0
        Me.Cpb_Volumen.Name = "Cpb_Volumen"
        Me.Cpb_Volumen.ProgressColor = System.Drawing.Color.DeepSkyBlue
        Me.Cpb_Volumen.Size = New System.Drawing.Size(110, 100)
        Me.Cpb_Volumen.TabIndex = 451
        Me.Cpb_Volumen.Text = "CircularProgressBar3"
        Me.Cpb_Volumen.Value = 0
        '
        'PnlBase
        '
        Me.PnlBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlBase.Controls.Add(Me.Label1)
        Me.PnlBase.Controls.Add(Me.btnExpand)
        Me.PnlBase.Controls.Add(Me.txtNombreMes)
        Me.PnlBase.Controls.Add(Me.brtn_Cerrar)
        Me.PnlBase.Controls.Add(Me.Label2)
        Me.PnlBase.Controls.Add(Me.btn_Congelar)
        Me.PnlBase.Controls.Add(Me.txtAgente)
        Me.PnlBase.Controls.Add(Me.Label29)
        Me.PnlBase.Controls.Add(Me.Label3)
        Me.PnlBase.Controls.Add(Me.Label30)
        Me.PnlBase.Controls.Add(Me.txtPosicion)
        Me.PnlBase.Controls.Add(Me.cmb_Perido_Obj)
        Me.PnlBase.Controls.Add(Me.Label4)
        Me.PnlBase.Controls.Add(Me.cmb_Ejercicio_Obj)
        Me.PnlBase.Controls.Add(Me.txtZona)
        Me.PnlBase.Controls.Add(Me.Label7)
        Me.PnlBase.Controls.Add(Me.Label5)
        Me.PnlBase.Controls.Add(Me.Cpb_Kpi)
        Me.PnlBase.Controls.Add(Me.TextBox5)
        Me.PnlBase.Controls.Add(Me.Label6)
        Me.PnlBase.Controls.Add(Me.GroupBox1)
        Me.PnlBase.Controls.Add(Me.Cpb_Volumen)
        Me.PnlBase.Controls.Add(Me.GroupBox2)
        Me.PnlBase.Controls.Add(Me.BtnExporta_a_Excel)
        Me.PnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBase.Location = New System.Drawing.Point(0, 0)
        Me.PnlBase.Name = "PnlBase"
        Me.PnlBase.Size = New System.Drawing.Size(935, 444)
        Me.PnlBase.TabIndex = 685
        '
        'frmComision_modalDash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(935, 444)
        Me.Controls.Add(Me.PnlBase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmComision_modalDash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comisiones"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PnlBase.ResumeLayout(False)
        Me.PnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtNombreMes As TextBox
    Friend WithEvents txtAgente As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPosicion As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtZona As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CircularProgressBar1 As CircularProgressBar
    Friend WithEvents CircularProgressBar2 As CircularProgressBar
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtRealAgenda As TextBox
    Friend WithEvents TxtObjAgenda As TextBox
    Friend WithEvents txtCumplimientoAgenda As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtCenCumpl As TextBox
    Friend WithEvents TxtCenObj As TextBox
    Friend WithEvents TxtCenReal As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtCotCumpl As TextBox
    Friend WithEvents TxtCotObj As TextBox
    Friend WithEvents TxtCotReal As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtPrecCumpl As TextBox
    Friend WithEvents TxtPrecObj As TextBox
    Friend WithEvents TxtPrecReal As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtCInfCumpl As TextBox
    Friend WithEvents TxtCInfObj As TextBox
    Friend WithEvents TxtCInfReal As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TxtCapCumpl As TextBox
    Friend WithEvents TxtCapObj As TextBox
    Friend WithEvents TxtCapReal As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtCobCumpl As TextBox
    Friend WithEvents TxtCobObj As TextBox
    Friend WithEvents TxtCobReal As TextBox
    Friend WithEvents lbl_Cobranza As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtImporteTotal As TextBox
    Friend WithEvents txtVolumenTotal As TextBox
    Friend WithEvents TxtComisionBase As TextBox
    Friend WithEvents txtTotalCumplimiento As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents txtLtsPropio As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtLtsCaptado As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtLtsAsignado As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TxtImpCaptada As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TxtImpAsignada As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TxtImpPropia As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtSueldoFijo As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtRetribucionTot As TextBox
    Private WithEvents BtnExporta_a_Excel As Button
    Friend WithEvents Cpb_Volumen As CircularProgressBar
    Friend WithEvents Cpb_Kpi As CircularProgressBar
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_boost As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents cmb_Perido_Obj As ComboBox
    Friend WithEvents cmb_Ejercicio_Obj As ComboBox
    Private WithEvents btn_Congelar As Button
    Friend WithEvents brtn_Cerrar As Button
    Friend WithEvents btnExpand As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents PnlBase As Panel
End Class
