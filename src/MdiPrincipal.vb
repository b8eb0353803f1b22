' Hosts the application's main borderless window. At load it shows an intro form on a second
' thread, loads the shared company and branch tables, themes the frame by product name, builds
' side-menu buttons from the user's access rows and applies the company selected in the combo.
' Each menu button's Name holds a form type name: clicking it looks that type up in the executing
' assembly by reflection and hosts a new instance inside an owner-drawn tab with its own close
' area. Theme colors pass through NetVariables, so SkinMDI must run before CargaMenu, and every
' company change closes MDI children and reapplies the theme.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Dragging, maximize limits and the MDI client frame are handled by hand here because SkinMDI sets
''' the form's border style to None.
''' </summary>
Public Class MdiPrincipal

    ''' <summary>
    ''' Reads and writes a window's extended style; SkinMDI uses this pair to clear the sunken edge
    ''' of the MDI client area.
    ''' </summary>
    <DllImport("User32.Dll", EntryPoint:="SetWindowLong", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetWindowLong(hWnd As IntPtr, nIndex As Integer, dwNewLong As Integer) As Integer
    End Function

    <DllImport("User32.Dll", EntryPoint:="GetWindowLong", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetWindowLong(hWnd As IntPtr, nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Used together by the title-bar drag: capture is released, then a system message is sent to
    ''' the form's own handle.
    ''' </summary>
    <DllImport("user32.DLL", EntryPoint:="ReleaseCapture")>
    Private Shared Sub ReleaseCapture()
    End Sub

    <DllImport("user32.DLL", EntryPoint:="SendMessage")>
    Private Shared Sub SendMessage(hWnd As IntPtr, wMsg As Integer, wParam As Integer, lParam As Integer)
    End Sub

    ''' <summary>
    ''' GWL_EXSTYLE selects the extended-style word, and WS_EX_CLIENTEDGE is the bit cleared from it
    ''' with And Not.
    ''' </summary>
    Const GWL_EXSTYLE As Integer = -20
    Const WS_EX_CLIENTEDGE As Integer = &H200

    '****************************Variable de Config****************************
    Dim etiqueta As String
    ''' <summary>
    ''' Gate for the company combo handler. It stays 0 while Load fills the combo, so selection
    ''' changes raised then skip the company switch. Load sets it to 1 just before applying the
    ''' selection itself.
    ''' </summary>
    Dim iOpcEmpresa As Integer = 0
    ''' <summary>
    ''' Set to 1 while a submenu panel is open and to 0 by hideSubMenu; showSubMenu opens a panel
    ''' only when it is 0.
    ''' </summary>
    Dim iCboSH As Integer = 0
    '============================= COLORES ============================================
    Dim hexColorOverBack As String
    ''' <summary>
    ''' Fore color for the dynamically built menu buttons; SkinMDI sets it and CargaMenu reads it.
    ''' </summary>
    Dim OverBackBlackModulo As System.Drawing.Color
    Private icoImg As System.Drawing.Icon

    '************************Fin de Variables de Config****************************

    Public Sub New()
        InitializeComponent()
        'propiedades iniciales para control de tabs
        TabControlX.DrawMode = TabDrawMode.OwnerDrawFixed
        ' Owner-draw mode makes TabControl_DrawItem paint every tab and its close image. Fixed
        ' sizing gives all tabs the same width, so the close-area offsets in the MouseDown handler
        ' fit any tab.
        TabControlX.SizeMode = TabSizeMode.Fixed
    End Sub

    'eventos
    Private Sub tabControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TabControlX.MouseDown
        ' Sin pestañas no hay pestaña elegida (SelectedIndex = -1) y GetTabRect fallaria.
        If Me.TabControlX.SelectedIndex < 0 Then Exit Sub
        'obtener área de la pestaña
        Dim rec As Rectangle = Me.TabControlX.GetTabRect(Me.TabControlX.SelectedIndex)
        'establecer área de la X
        Dim rX As New Rectangle(rec.Right - 15, rec.Top + 4, 9, 7)
        'preguntar si contiene al evento
        If rX.Contains(e.Location) Then
            'eliminar pestaña en cuestión
            Me.TabControlX.TabPages.Remove(Me.TabControlX.SelectedTab)
        End If
    End Sub


    ''' <summary>
    ''' Draws a navy circle as large as the shorter client side, centered horizontally at the top.
    ''' Example: a 1000 by 600 client gives a 600 box at x = 500 - 300 = 200, y = 0.
    ''' </summary>
    Private Sub frmInicioSistema_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim dyBox As Integer = Math.Min(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        ' The Double result is rounded on assignment to Integer, so a .5 result goes to the
        ' nearest even number.
        Dim dxLocation As Integer = Me.ClientRectangle.Width / 2.0 - dyBox / 2.0
        Dim dyLocation As Integer = 0
        Dim pn As Pen = New Pen(Brushes.Navy, 7)
        'dibujar elipse
        e.Graphics.DrawEllipse(pn, New Rectangle(dxLocation, dyLocation, dyBox, dyBox))

    End Sub

    ''' <summary>
    ''' Every resize caps the maximum size to the working area of the screen holding the form, which
    ''' excludes taskbars. It then invalidates the form so Paint redraws the circle at the new size.
    ''' </summary>
    Private Sub frmInicioSistema_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        Me.Invalidate()
    End Sub

    '************************Eventos***********************************
    'Mover el formulario
    Private Sub PanelBarraTitulo_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PanelBarraTitulo.MouseMove
        ' Only a move with the left button held is a drag. Releasing the mouse capture first lets
        ' the system take over the drag, so the borderless form moves with the title panel.
        If e.Button = MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, &H112&, &HF012&, 0)
        End If
    End Sub

    ''' <summary>
    ''' Startup order: intro thread on, login closed, shared tables loaded, theme, menus, company
    ''' selection, an optional forced password change, then the window is shown and the intro
    ''' closed.
    ''' </summary>
    Private Sub frmInicioSistema_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' With On Error Resume Next, a failing statement is skipped and the next one runs, so a
        ' failed data load still reaches the lines that show the window and end the intro thread.
        On Error Resume Next
        ' The form stays hidden while the intro form runs on its own thread and is made visible
        ' again near the end of Load.
        Me.Visible = False
        '///////////////////////////////////////////////////////////////////////////////////////////////////
        frmLogin.Close()
        IniciarHilo()
        '///////////////////////////////////////////////////////////////////////////////////////////////////
        Cursor.Current = Cursors.Default
        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        Conexiones.Carga_dtEmpresas()
        Conexiones.Carga_dtSucursales()

        ' SkinMDI must come before CargaMenu, because the new buttons read OverBackBlackModulo and
        ' NetVariables.BackBlackModulo, which SkinMDI sets.
        SkinMDI()
        CargaMenu()
        ' All submenu panels start hidden, with iCboSH at 0.
        hideSubMenu()

        '===========================usuario=========================
        lblUsuario.Text = Trim(NetVariables.Glb_Usuario)

        '==========================Cargar Comobox Empresas y Seleccionar Ultima Empresa Usada=========================================
        Rellenar_lista_empresas(CboEmpresas, False)
        ' Opening the gate and calling the handler directly applies the combo's current company
        ' once. That call also closes MDI children and runs SkinMDI a second time.
        iOpcEmpresa = 1
        CboEmpresas_SelectedIndexChanged(sender, e)
        '=============================================================================================================================

        btnModulo.Text = My.Application.Info.ProductName
        lblTituloPantalla.Text = ""
        lblTituloAplicacion.Text = "   " & My.Application.Info.ProductName
        lblCopyrigth.Text = "   " & My.Application.Info.Copyright
        lblEmpresaAplicacion.Text = "   " & NetVariables.GLb_NombreEmpresa
        lblVersionApp.Text = " V-" & My.Application.Info.Version.ToString

        ' Both sync buttons start hidden and are shown only by their shared flags. The SAT button
        ' also needs the module name, trimmed and uppercased, to equal one of the two listed
        ' values.
        btnSincArcSAT.Visible = False
        BtnSincReportes.Visible = False
        If NetVariables.Glb_iSincronizaArchivosSAT = 1 Then
            If UCase(Trim(NetVariables.Glb_Modulo)) = "ENETCLIENTES" Or UCase(Trim(NetVariables.Glb_Modulo)) = "ENETPUNTOVENTA" Then
                btnSincArcSAT.Visible = True
            End If
        End If
        If NetVariables.Glb_iSincronizaArchivosRPT = 1 Then
            BtnSincReportes.Visible = True
        End If

        ' The password dialog is shown modally again and again while the shared flag stays 1,
        ' prefilled each time with the shared value. The loop ends only once the flag holds
        ' another value.
        If NetVariables.Glb_iRaibmac_ssap = 1 Then
            Do While NetVariables.Glb_iRaibmac_ssap = 1
                frmCambiarContraseña.txtPassword.Text = NetVariables.Glb_resu_ssap
                frmCambiarContraseña.ShowDialog()
            Loop
        End If


        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        Me.Visible = True

        '///////////////////////////////////////////////////////////////////////////////////////////////////
        TerminarHilo()
        '///////////////////////////////////////////////////////////////////////////////////////////////////

    End Sub

    ''' <summary>
    ''' Loads the current company's logo from the configured folder, named "logo" plus the company
    ''' id with a .png extension; for example, id 12 gives folder\logo12.png. A missing file clears
    ''' the picture.
    ''' </summary>
    Sub LogoEmpresa()
        If File.Exists(NetVariables.Glb_rutaImgLogo & "\logo" & NetVariables.Glb_Id_Empresa & ".png") Then
            PicLogo.Image = System.Drawing.Image.FromFile(NetVariables.Glb_rutaImgLogo & "\logo" & NetVariables.Glb_Id_Empresa & ".png")
        Else
            PicLogo.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Applies the theme: it picks module colors by product name, colors the MDI client and the
    ''' window chrome, styles the four group buttons and the window buttons, and sizes the submenu
    ''' panels. It runs from Load and again on every company change.
    ''' </summary>
    Sub SkinMDI()
        Dim font As String = "Tahoma"
        Dim colorMenuBack As System.Drawing.Color = ColorTranslator.FromHtml("#FFFFFF")

        LogoEmpresa()

        'Colores

        Select Case My.Application.Info.ProductName
            Case "eNetContabilidad"
                NetVariables.hexColorBackModulo = "#a81919"
                hexColorOverBack = "#a81919"
            Case "eNetClientes"
                NetVariables.hexColorBackModulo = "#04a1d6"
                hexColorOverBack = "#04a1d6"
            Case "eNetPuentoVenta"
                NetVariables.hexColorBackModulo = "#00008C"
                hexColorOverBack = "#00008C"
            Case "eNetTesoreria"
                NetVariables.hexColorBackModulo = "#a81919"
                hexColorOverBack = "#a81919"
            Case "eNetCompras"
                hexColorOverBack = "#d08df4"
            Case "eNetAlmacen"
                NetVariables.hexColorBackModulo = "#FF6C00"
                hexColorOverBack = "#FF6C00"
            Case "eNetVentas"
                NetVariables.hexColorBackModulo = "#edd855"
                hexColorOverBack = "#edd855"
            Case "misaNix"
                NetVariables.hexColorBackModulo = "#336984"
                hexColorOverBack = "#336984"
            Case Else
                NetVariables.hexColorBackModulo = "#3FAAC8"
                hexColorOverBack = "#67BBBB"
        End Select


        icoImg = My.Resources.ikon

        ' The shared back color is built from hexColorOverBack, not from the shared back hex. The
        ' fore color comes from a shared hex assigned outside this class.
        OverBackBlackModulo = ColorTranslator.FromHtml(NetVariables.hexColorForeModulo)
        NetVariables.BackBlackModulo = ColorTranslator.FromHtml(hexColorOverBack)

        'MDI form   
        Icon = icoImg
        FormBorderStyle = FormBorderStyle.None
        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        WindowState = FormWindowState.Maximized

        'MDI Background color
        For Each Ctl As Control In Controls
            ' Only the first MdiClient found is restyled: its back color is set, the client-edge
            ' bit is cleared, and its width grows by one pixel so the control lays out again with
            ' the changed frame.
            If TypeOf Ctl Is MdiClient Then
                Ctl.BackColor = NetVariables.BackBlackModulo
                Dim nStyle As Integer = GetWindowLong(Ctl.Handle, GWL_EXSTYLE)
                ' Only the client-edge bit is removed; every other extended-style bit is written
                ' back unchanged.
                nStyle = nStyle And Not WS_EX_CLIENTEDGE
                SetWindowLong(Ctl.Handle, GWL_EXSTYLE, nStyle)
                Ctl.Width = Ctl.Width + 1
                Exit For
            End If
        Next

        'Panel Logo
        PanelLogo.BackColor = Color.Transparent
        PanelLogo.BorderStyle = BorderStyle.None

        'LogoeNet
        PicLogo.BackColor = Color.Transparent
        PicLogo.BackgroundImageLayout = ImageLayout.Stretch
        'logo
        btnModulo.BackColor = NetVariables.BackBlackModulo
        btnModulo.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnModulo.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
        btnModulo.FlatAppearance.BorderSize = 0
        btnModulo.ForeColor = Color.White
        btnModulo.FlatStyle = FlatStyle.Flat
        btnModulo.TextAlign = ContentAlignment.MiddleCenter
        btnModulo.Font = New Font(font, 12, FontStyle.Bold, GraphicsUnit.Point, 0)


        'btnGeneral
        btnGeneral.BackgroundImage = Me.ilMenu.Images("general.png")
        btnGeneral.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnGeneral.BackgroundImageLayout = ImageLayout.Stretch
        btnGeneral.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
        btnGeneral.FlatAppearance.BorderSize = 0
        btnGeneral.ForeColor = colorMenuBack
        btnGeneral.FlatStyle = FlatStyle.Flat
        btnGeneral.TextAlign = ContentAlignment.MiddleLeft
        btnGeneral.Text = "          General"
        btnGeneral.Cursor = Cursors.Hand
        btnGeneral.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        'btnOperaciones
        btnOperaciones.BackgroundImage = Me.ilMenu.Images("operaciones.png")
        btnOperaciones.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnOperaciones.BackgroundImageLayout = ImageLayout.Stretch
        btnOperaciones.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
        btnOperaciones.FlatAppearance.BorderSize = 0
        btnOperaciones.ForeColor = colorMenuBack
        btnOperaciones.FlatStyle = FlatStyle.Flat
        btnOperaciones.TextAlign = ContentAlignment.MiddleLeft
        btnOperaciones.Text = "          Operaciones"
        btnOperaciones.Cursor = Cursors.Hand
        btnOperaciones.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        'btnComisiones
        btnComisiones.BackgroundImage = Me.ilMenu.Images("comisiones.png")
        btnComisiones.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnComisiones.BackgroundImageLayout = ImageLayout.Stretch
        btnComisiones.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
        btnComisiones.FlatAppearance.BorderSize = 0
        btnComisiones.ForeColor = colorMenuBack
        btnComisiones.FlatStyle = FlatStyle.Flat
        btnComisiones.TextAlign = ContentAlignment.MiddleLeft
        btnComisiones.Text = "          Comisiones"
        btnComisiones.Cursor = Cursors.Hand
        btnComisiones.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        'btnReportes
        btnReportes.BackgroundImage = Me.ilMenu.Images("reportes.png")
        btnReportes.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnReportes.BackgroundImageLayout = ImageLayout.Stretch
        btnReportes.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
        btnReportes.FlatAppearance.BorderSize = 0
        btnReportes.ForeColor = colorMenuBack
        btnReportes.FlatStyle = FlatStyle.Flat
        btnReportes.TextAlign = ContentAlignment.MiddleLeft
        btnReportes.Text = "          Reportes"
        btnReportes.Cursor = Cursors.Hand
        btnReportes.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        '==================================================================================
        'btnMaximizar
        btnMaximizar.BackColor = NetVariables.BackBlackModulo
        btnMaximizar.BackgroundImage = Me.ilMdi.Images("max.png")
        btnMaximizar.BackgroundImageLayout = ImageLayout.Stretch
        btnMaximizar.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnMaximizar.FlatAppearance.BorderSize = 0
        btnMaximizar.FlatStyle = FlatStyle.Flat
        btnMaximizar.Cursor = Cursors.Hand
        'btnMinimizar
        btnMinimizar.BackColor = NetVariables.BackBlackModulo
        btnMinimizar.BackgroundImage = Me.ilMdi.Images("min.png")
        btnMinimizar.BackgroundImageLayout = ImageLayout.Stretch
        btnMinimizar.FlatAppearance.MouseOverBackColor = NetVariables.BackBlackModulo
        btnMinimizar.FlatAppearance.BorderSize = 0
        btnMinimizar.FlatStyle = FlatStyle.Flat
        btnMinimizar.Cursor = Cursors.Hand
        'btnCerrar
        btnCerrar.BackColor = NetVariables.BackBlackModulo
        btnCerrar.BackgroundImage = Me.ilMdi.Images("close.png")
        btnCerrar.BackgroundImageLayout = ImageLayout.Stretch
        ' The close button is the only chrome that hovers red; the rest hovers in the module
        ' color.
        btnCerrar.FlatAppearance.MouseOverBackColor = Red
        btnCerrar.FlatAppearance.BorderSize = 0
        btnCerrar.FlatStyle = FlatStyle.Flat
        btnCerrar.Cursor = Cursors.Hand

        '=====================================================  
        StatusStrip.BackColor = NetVariables.BackBlackModulo
        StatusStrip.ForeColor = Color.White
        PanelBarraTitulo.BackColor = System.Drawing.Color.Black
        panelSideMenu.BackColor = System.Drawing.Color.Black
        panelSideMenu.BorderStyle = BorderStyle.None

        '*****************************************Panel Titulo******************************************        
        lblTituloPantalla.ForeColor = colorMenuBack
        lblTituloPantalla.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        PanelBarraTitulo.ForeColor = NetVariables.BackBlackModulo
        PanelBarraTitulo.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        PanelBarraTitulo.ForeColor = NetVariables.BackBlackModulo
        PanelBarraTitulo.Font = New Font(font, 11, FontStyle.Bold, GraphicsUnit.Point, 0)
        '*****************************************Panel Inferior******************************************        
        lblTituloAplicacion.ForeColor = colorMenuBack
        lblTituloAplicacion.Font = New Font(font, 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblCopyrigth.ForeColor = colorMenuBack
        lblCopyrigth.Font = New Font(font, 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblEmpresaAplicacion.ForeColor = colorMenuBack
        lblEmpresaAplicacion.Font = New Font(font, 8, FontStyle.Regular, GraphicsUnit.Point, 0)
        lblVersionApp.ForeColor = colorMenuBack
        lblVersionApp.Font = New Font(font, 8, FontStyle.Regular, GraphicsUnit.Point, 0)

        'acomodar submenus

        panelGeneralSubMenu.Height = panelSideMenu.Height - btnGeneral.Height - 10
        panelOperacionesSubMenu.Height = panelSideMenu.Height - btnOperaciones.Height - 10
        panelComisionesSubMenu.Height = panelSideMenu.Height - btnComisiones.Height - 10
        panelReportesSubMenu.Height = panelSideMenu.Height - btnReportes.Height - 10

        Me.BackColor = Color.White
    End Sub

    '*****************************************SubMenus*********************************************
    Sub CargaMenu()
        ' Builds one 250 by 40 button per access row and stacks it in the panel for the row's
        ' group, with x fixed at 0 and y growing by 40 inside a group. Rows whose group is none of
        ' the four listed still get a button, but it is never added to a panel.
        Dim Grupo As String = ""
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim forma As Button

        Dim font As String = "Tahoma"
        Dim colorMenuBack As System.Drawing.Color = ColorTranslator.FromHtml("#2390F6")
        Dim fontColor As System.Drawing.Color = ColorTranslator.FromHtml("#ffffff")
        Dim fontColor2 As System.Drawing.Color = ColorTranslator.FromHtml("#424242")

        For Each fila As DataRow In NetVariables.Glb_dtAccesos_Perfil.Rows
            ' y restarts at 0 whenever the group differs from the last matched one, so rows must
            ' arrive grouped together. Example: General, General, Operaciones gives y 0 and 40 in
            ' General, then 0 in Operaciones. A group that reappears later restarts at 0, on top
            ' of its earlier buttons.
            If UCase(Trim(Grupo)) <> UCase(Trim(fila("Grupo"))) Then
                y = 0
            End If
            forma = New Button()
            forma.Size = New System.Drawing.Size(250, 40)
            forma.BackColor = Color.White
            forma.FlatAppearance.BorderColor = NetVariables.BackBlackModulo
            forma.FlatAppearance.MouseOverBackColor = Color.LightGray
            forma.FlatAppearance.BorderSize = 1
            forma.ForeColor = OverBackBlackModulo
            forma.FlatStyle = FlatStyle.Flat
            forma.TextAlign = ContentAlignment.MiddleLeft
            forma.Font = New Font(font, 9.75, FontStyle.Regular, GraphicsUnit.Point, 0)

            If UCase(Trim(fila("Grupo"))) = "GENERAL" Then
                Grupo = fila("Grupo")
                ' The button Name holds the row's form value, which the click handler resolves to
                ' a form type. The text holds the trimmed description after a bullet.
                forma.Name = fila("forma")
                forma.Text = "       • " & Trim(fila("Descripcion"))
                forma.Location = New System.Drawing.Point(x, y)
                panelGeneralSubMenu.Controls.Add(forma)
                forma.Show()
                y += 40
                AddHandler forma.Click, AddressOf Click_btn_menus
            End If

            If UCase(Trim(fila("Grupo"))) = "OPERACIONES" Then
                Grupo = fila("Grupo")
                forma.Name = fila("forma")
                forma.Text = "       • " & Trim(fila("Descripcion"))
                forma.Location = New System.Drawing.Point(x, y)
                panelOperacionesSubMenu.Controls.Add(forma)
                forma.Show()
                y += 40
                AddHandler forma.Click, AddressOf Click_btn_menus
            End If
            If UCase(Trim(fila("Grupo"))) = "COMISIONES" Then
                Grupo = fila("Grupo")
                forma.Name = fila("forma")
                forma.Text = "       • " & Trim(fila("Descripcion"))
                forma.Location = New System.Drawing.Point(x, y)
                panelComisionesSubMenu.Controls.Add(forma)
                forma.Show()
                y += 40
                AddHandler forma.Click, AddressOf Click_btn_menus
            End If
            If UCase(Trim(fila("Grupo"))) = "REPORTES" Then
                Grupo = fila("Grupo")
                forma.Name = fila("forma")
                forma.Text = "       • " & Trim(fila("Descripcion"))
                forma.Location = New System.Drawing.Point(x, y)
                panelReportesSubMenu.Controls.Add(forma)
                forma.Show()
                y += 40
                AddHandler forma.Click, AddressOf Click_btn_menus
            End If
        Next

        ' This sets the General panel to 250 by 800. During Load, the handler call that follows
        ' runs SkinMDI again, which gives the panel back its side-menu-based height.
        panelGeneralSubMenu.Size = New System.Drawing.Size(250, 800)
    End Sub

    ''' <summary>
    ''' Shared click handler for every dynamic menu button. The sender's Name is the form type name
    ''' and its trimmed Text becomes the caption format; the submenus close afterwards.
    ''' </summary>
    Public Sub Click_btn_menus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        meFormulario(sender.name.ToString)
        ShowForm(sender.name.ToString, Trim(sender.text.ToString))
        hideSubMenu()
    End Sub

    '************************se meparar el string del formulario y retornar el nombre real del formulario
    Private Function meFormulario(ByVal vsNombre As String) As Form

        ' The name is matched case-insensitively against the simple names of types in the
        ' executing assembly, and the first match is replaced by its namespace-qualified name.
        ' Example: frmabc matching type FrmAbc in namespace Ns becomes Ns.FrmAbc. With no match
        ' the name passes on unchanged, and an instance that is not a Form yields Nothing.
        If String.IsNullOrEmpty(vsNombre) Then Return Nothing

        Dim assemblyActual As System.Reflection.Assembly =
            System.Reflection.Assembly.GetExecutingAssembly()

        'buscar el tipo exacto
        For Each t As Type In assemblyActual.GetTypes()
            If (t.Name.ToUpperInvariant = vsNombre.ToUpperInvariant) Then
                vsNombre = t.Namespace & "." & t.Name
                Exit For
            End If
        Next

        'crear la instancia
        Return TryCast(assemblyActual.CreateInstance(vsNombre), Form)

    End Function

    ''' <summary>
    ''' Paints each owner-drawn tab: the Cerrar image goes right-aligned and vertically centered in
    ''' the tab rectangle shrunk by 2 pixels per side, then the page text is drawn. Example: an
    ''' inner height of 20 and a 16 pixel image put the image at top + 2. Any failure is rethrown as
    ''' a plain Exception carrying only the message.
    ''' </summary>
    Private Sub TabControl_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControlX.DrawItem
        Try
            Dim tabP As TabPage = Me.TabControlX.TabPages(e.Index)
            Dim rec As Rectangle = Me.TabControlX.GetTabRect(e.Index)
            rec.Inflate(-2, -2)

            'obtener imagen
            Dim bmp As New Bitmap(Me.ImageList.Images("Cerrar"))

            'establecer la imagen en el Paint
            e.Graphics.DrawImage(bmp, Convert.ToInt32(rec.Right - bmp.Width), Convert.ToInt32(rec.Top + (rec.Height - bmp.Height) / 2))

            'colocar el texto en el control
            TextRenderer.DrawText(e.Graphics, tabP.Text, tabP.Font, rec, tabP.ForeColor, TextFormatFlags.Default)

        Catch ex As Exception
            Throw New Exception(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Raised by one on every ShowForm call and passed as argument {0} to the caption format, so a
    ''' description containing {0} shows the running count.
    ''' </summary>
    Private bu As Integer
    ''' <summary>
    ''' Opens a form by type name in a tab keyed by the form's own design-time Text. If a tab with
    ''' that key exists, it is only selected and the new instance is not used. vsNombre must resolve
    ''' to a Form type, since form.Text is read with no check.
    ''' </summary>
    Private Sub ShowForm(ByVal vsNombre As String, ByVal s As String)
        If String.IsNullOrEmpty(vsNombre) Then Exit Sub

        Dim assemblyActual As System.Reflection.Assembly =
            System.Reflection.Assembly.GetExecutingAssembly()

        'buscar el tipo exacto
        For Each t As Type In assemblyActual.GetTypes()
            If (t.Name.ToUpperInvariant = vsNombre.ToUpperInvariant) Then
                vsNombre = t.Namespace & "." & t.Name
                Exit For
            End If
        Next

        'crear la instancia
        Dim form As Form = TryCast(assemblyActual.CreateInstance(vsNombre), Form)

        Dim rnd As Random = New Random()
        bu = bu + 1

        Dim lName As String = form.Text
        form.BackColor = Color.FromArgb(255, 255, 255)

        If TabControlX.TabPages(lName) IsNot Nothing AndAlso TabControlX.TabPages.Contains(TabControlX.TabPages(lName)) Then
            TabControlX.SelectedTab = TabControlX.TabPages(lName)

        Else
            ' The tab caption is s formatted with bu, but the tab key stays lName, so later calls
            ' still find the tab by the form's original text.
            form.Text = String.Format(s, bu)
            TabControlX.TabPages.Add(lName, form.Text)
            ' A form can be added as a child control only with TopLevel off; Dock Fill then sizes
            ' it to the tab page.
            form.TopLevel = False
            form.FormBorderStyle = FormBorderStyle.None
            form.Dock = DockStyle.Fill
            'aqui se agrega el formulario a new tab.
            TabControlX.TabPages(lName).Controls.Add(form)
            TabControlX.SelectedTab = TabControlX.TabPages(lName)
            ' The tab and the form point to each other through Tag, so code that holds either one
            ' can reach the other.
            TabControlX.TabPages(lName).Tag = form
            form.Tag = TabControlX.TabPages(lName)
            'Para mostrar el formulario
            form.Show()
        End If

    End Sub

    '********************************* combo empresas *********************************************
    Private Sub CboEmpresas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboEmpresas.SelectedIndexChanged
        ' This block runs only after Load opens the gate and only when the combo has items.
        ' DatosEmpresa must return True before the shared id, the labels and the logo are
        ' refreshed.
        If CboEmpresas.Items.Count > 0 And iOpcEmpresa = 1 Then
            If Conexiones.DatosEmpresa(CboEmpresas.Text.Trim()) = True Then
                NetVariables.Glb_Id_Empresa = CboEmpresas.Text.Trim()
                lblTituloPantalla.Text = Me.Text & " V-" & My.Application.Info.Version.ToString
                lblTituloAplicacion.Text = "   " & My.Application.Info.ProductName
                lblCopyrigth.Text = "   " & My.Application.Info.Copyright
                lblEmpresaAplicacion.Text = "   " & NetVariables.GLb_NombreEmpresa
                lblVersionApp.Text = " V-" & My.Application.Info.Version.ToString
                hideSubMenu()

                LogoEmpresa()
            End If
        End If

        ' These two calls run every time, even when the gate is closed or the company load fails.
        ' Forms shown in tabs are child controls and not MDI children, so cerrar does not close
        ' them.
        cerrar()
        SkinMDI()
    End Sub
    '********************************* fin combo empresas *********************************************

    'Cerrar forms 
    Sub cerrar()
        For Each Frm As Form In Me.MdiChildren
            Frm.Close()
        Next
    End Sub
    '*********************************** combo submenus **************************************
    Private sSubMenuActual As String = ""  ''string para controlar los estables note 

    ''' <summary>
    ''' Toggles a submenu: all panels are hidden first. Clicking the recorded panel's button clears
    ''' the record and leaves everything hidden; any other panel is shown and recorded. hideSubMenu
    ''' does not clear the record, so after a form is opened, the same group button needs two clicks
    ''' to reopen its panel.
    ''' </summary>
    Private Sub showSubMenu(ByVal subMenu As Panel)
        hideSubMenu()

        If subMenu.Name = sSubMenuActual Then
            sSubMenuActual = ""
        Else
            If iCboSH = 0 Then
                sSubMenuActual = subMenu.Name
                subMenu.Visible = True
                iCboSH = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides all four panels and resets iCboSH so the next showSubMenu call can open one.
    ''' </summary>
    Private Sub hideSubMenu()
        iCboSH = 0
        panelGeneralSubMenu.Visible = False
        panelOperacionesSubMenu.Visible = False
        panelComisionesSubMenu.Visible = False
        panelReportesSubMenu.Visible = False
    End Sub
    '**************************************************************************************************

    Private Sub btnMinimizar_Click(sender As Object, e As EventArgs) Handles btnMinimizar.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub


    ''' <summary>
    ''' Caps the size to the current screen's working area before maximizing, as the Resize handler
    ''' does, so the borderless window stops short of taskbars.
    ''' </summary>
    Private Sub btnMaximizar_Click(sender As Object, e As EventArgs) Handles btnMaximizar.Click
        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        Me.WindowState = FormWindowState.Maximized
    End Sub


    ''' <summary>
    ''' After a Yes answer, the form is disposed and End stops the whole process at once.
    ''' </summary>
    Private Sub btnCerrar_Click_1(sender As Object, e As EventArgs) Handles btnCerrar.Click
        If MsgBox("Seguro Que Deseas Salir Del Sistema", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Salir Del Sistema") = vbYes Then
            Me.Dispose()
            Me.Close()
            End
        End If
    End Sub

    Private Sub btnGeneral_Click(sender As Object, e As EventArgs) Handles btnGeneral.Click
        showSubMenu(panelGeneralSubMenu)
    End Sub

    Private Sub btnOperaciones_Click(sender As Object, e As EventArgs) Handles btnOperaciones.Click
        showSubMenu(panelOperacionesSubMenu)
    End Sub

    Private Sub btnComisiones_Click(sender As Object, e As EventArgs) Handles btnComisiones.Click
        showSubMenu(panelComisionesSubMenu)
    End Sub

    Private Sub btnReportes_Click(sender As Object, e As EventArgs) Handles btnReportes.Click
        showSubMenu(panelReportesSubMenu)
    End Sub


    Private Sub PanelBarraTitulo_DoubleClick(sender As Object, e As EventArgs) Handles PanelBarraTitulo.DoubleClick
        Me.MaximumSize = System.Windows.Forms.Screen.FromRectangle(Me.Bounds).WorkingArea.Size
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Sets the title label from the menu button whose Name equals the active child's Name, walking
    ''' every control in tab order with GetNextControl. If no button matches, the label keeps its
    ''' previous text.
    ''' </summary>
    Private Sub MdiPrincipal_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        If Me.ActiveMdiChild Is Nothing Then
            lblTituloPantalla.Text = ""
        Else
            Dim ctrl As Control = Me.GetNextControl(Me, True)
            Do While ctrl IsNot Nothing
                If TypeOf ctrl Is Button AndAlso ctrl.Name = Me.ActiveMdiChild.Name.ToString Then
                    lblTituloPantalla.Text = ctrl.Text
                    Exit Do
                End If
                ctrl = Me.GetNextControl(ctrl, True)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Opens the download dialog preset for reports, with a fixed local destination folder.
    ''' </summary>
    Private Sub BtnSincReportes_Click(sender As Object, e As EventArgs) Handles BtnSincReportes.Click
        frmDescargarReportes.lblopcion.Text = "Reporte"
        frmDescargarReportes.Text = "Sincronizacion de Reportes"
        frmDescargarReportes.txtDestino.Text = "C:\GALTENIX\REPORTES"
        frmDescargarReportes.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the configured address through the shell only when the address is not blank.
    ''' </summary>
    Private Sub btnInc_Click(sender As Object, e As EventArgs) Handles btnInc.Click
        If Trim(NetVariables.Glb_sURL_TI_INC) <> "" Then
            Process.Start(NetVariables.Glb_sURL_TI_INC)
        End If
    End Sub

#Region "Hilos"

    ''' <summary>
    ''' Thread that runs the intro form's own message loop, apart from the UI thread.
    ''' </summary>
    Private thLoading As Threading.Thread
    ''' <summary>
    ''' Intro form shared by both threads; it is closed through Invoke so the close runs on the
    ''' thread that owns its message loop.
    ''' </summary>
    Private modal As Form

    ''' <summary>
    ''' Must be paired with TerminarHilo. The form object is created here, and MostrarModal starts
    ''' its message loop on the new thread.
    ''' </summary>
    Sub IniciarHilo()
        ''Se crea el objeto del formulario
        modal = New frmIntroSistema()
        thLoading = New System.Threading.Thread(AddressOf MostrarModal)
        thLoading.Start()
    End Sub

    ''' <summary>
    ''' Does nothing unless the intro thread is still alive. The close is marshaled to the intro
    ''' thread, which lets Application.Run return there.
    ''' </summary>
    Sub TerminarHilo()
        ' Se cierra el core el cual mantiene a flote al hilo. 
        If (thLoading IsNot Nothing) AndAlso thLoading.IsAlive Then
            If modal IsNot Nothing Then
                modal.Invoke(New Delegado(Sub()
                                              modal.Close()
                                          End Sub))
            End If
            ' Closing the splash ends the thread's loop; it is aborted only if it does not end
            If Not thLoading.Join(3000) Then thLoading.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Application.Run blocks this thread until modal closes, which keeps the intro form responsive
    ''' while Load works on the UI thread.
    ''' </summary>
    Private Sub MostrarModal()
        ' Se crea El ciclo para generar el core del hilo (Como un trhead infinito)
        Application.Run(modal)
    End Sub

#End Region

End Class
