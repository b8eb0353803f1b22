Imports System.Data.SqlClient
Imports System.Reflection
Imports misaNix

''' <summary>
''' Inicio de sesion contra la base sembrada y la ventana principal.
''' </summary>
<Collection("Programa")>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' Fixture shared by the "Programa" collection; the constructor calls Conectar on it, so each
    ''' test starts with the program's connection ready.
    ''' </summary>
    Private ReadOnly Servidor As ServidorPrograma

    ''' <summary>
    ''' Returns the program's My.Forms default instances, so frmLogin and MdiPrincipal here are the
    ''' very objects the program shows; a disposed default instance is created anew on its next
    ''' access.
    ''' </summary>
    Private Shared ReadOnly Property Formas As misaNix.My.MyProject.MyForms
        Get
            Return misaNix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' xUnit builds one instance per test, so this connects before every test method, and Dispose
    ''' closes whatever forms the test left open.
    ''' </summary>
    Public Sub New(servidor As ServidorPrograma)
        Me.Servidor = servidor
        servidor.Conectar()
    End Sub

    Friend Shared Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Using cmd = Comando(sql, valores)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>El primer valor de una consulta con parametros @p0, @p1 ...</summary>
    Friend Shared Function Escalar(sql As String, ParamArray valores() As Object) As Object
        Using cmd = Comando(sql, valores)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Un comando de la conexion del programa con los parametros @p0, @p1 ...</summary>
    Friend Shared Function Comando(sql As String, valores() As Object) As SqlCommand
        ' Built on Conexiones.Glb_cnnServer(), the connection the program itself uses, so rows
        ' written here are the ones the forms read; the caller disposes only the command, not the
        ' connection.
        Dim cmd As New SqlCommand(sql, Conexiones.Glb_cnnServer())
        ' Names follow array position: valores(0) binds to @p0 and valores(1) to @p1; an empty
        ' array gives a command with no parameters, and AddWithValue infers each SQL type from the
        ' value passed.
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    ''' <summary>Un usuario nuevo con el perfil y grupo del administrador sembrado.</summary>
    Private Shared Sub CrearUsuario(usuario As String, estatus As Integer, diasContraseña As Integer)
        ' Copies profile, group, company and branch from the seeded 'admin' row, so the new user
        ' has the administrator's permissions; the password is 'clave1' and fum_pass is set
        ' diasContraseña days back, so 0 gives a fresh password and 400 the expired one.
        Ejecutar("INSERT INTO Gob_Usuarios (Usuario, Contraseña, Nombre, Correo, TipoPerfil, Id_Perfil, Id_Grupo, Estatus, Id_Empresa_Default, Id_Sucursal_Default, fum_pass, chk_Log) " &
                 "SELECT @p0, 'clave1', @p0, '', TipoPerfil, Id_Perfil, Id_Grupo, @p1, Id_Empresa_Default, Id_Sucursal_Default, DATEADD(DAY, -@p2, GETDATE()), 0 FROM Gob_Usuarios WHERE Usuario = 'admin'",
                 usuario, estatus, diasContraseña)
    End Sub

    ''' <summary>
    ''' Fills the login form like a user and clicks cmdAceptar; the boxes the login raises are
    ''' answered by the Contestador the caller set up beforehand, and the form is returned so
    ''' callers can check or close it.
    ''' </summary>
    Friend Shared Function Entrar(usuario As String, contraseña As String, c As Contestador) As frmLogin
        Dim login = Formas.frmLogin
        login.Show()
        login.txtUsuario.Text = usuario
        login.txtPassword.Text = contraseña
        Contestador.Control(Of Button)(login, "cmdAceptar").PerformClick()
        Return login
    End Function

    <Fact>
    Public Sub ElUsuarioSembradoEntraYTrabajaEnLaVentanaPrincipal()
        Using c As New Contestador()
            Entrar("admin", "admin", c)
            Dim mdi = Formas.MdiPrincipal
            Assert.True(mdi.Visible)
            ' The combo holds DataRowView items, so ids are read from the ID_EMPRESA column; "01"
            ' is the seeded company.
            Assert.Contains("01", mdi.CboEmpresas.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("ID_EMPRESA"))))
            Assert.Equal("admin", mdi.lblUsuario.Text)
            Assert.Equal("   misaNix", mdi.lblTituloAplicacion.Text)
            Assert.StartsWith(" V-", mdi.lblVersionApp.Text)
            Assert.Equal("   " & NetVariables.GLb_NombreEmpresa, mdi.lblEmpresaAplicacion.Text)
            Assert.NotEqual("", NetVariables.GLb_NombreEmpresa)

            ' Access rows loaded for admin's profile at login; each names a Grupo and a Forma.
            Dim filas = NetVariables.Glb_dtAccesos_Perfil.Rows.Cast(Of DataRow).ToList()
            ' Each tuple pairs a menu button, the panel it expands and the Grupo value of the
            ' access rows, compared upper-cased through UCase.
            For Each par In {("btnGeneral", "panelGeneralSubMenu", "GENERAL"), ("btnOperaciones", "panelOperacionesSubMenu", "OPERACIONES"),
                             ("btnComisiones", "panelComisionesSubMenu", "COMISIONES"), ("btnReportes", "panelReportesSubMenu", "REPORTES")}
                Dim grupo = par.Item3
                Dim panel = Contestador.Control(Of Panel)(mdi, par.Item2)
                Contestador.Control(Of Button)(mdi, par.Item1).PerformClick()
                Assert.True(panel.Visible)
                ' Both sides are sorted, so the panel must hold exactly one button per access row
                ' of the group, named after its Forma, in any order.
                Assert.Equal(filas.Where(Function(f) UCase(f("Grupo")) = grupo).Select(Function(f) CStr(f("Forma"))).OrderBy(Function(n) n),
                             panel.Controls.OfType(Of Button).Select(Function(b) b.Name).OrderBy(Function(n) n))
            Next
            Contestador.Control(Of Button)(mdi, "btnGeneral").PerformClick()
            ' The submenu button named after the form opens that form in a new tab of TabControlX;
            ' the tab's Tag and the form's Tag point at each other.
            CType(Contestador.Control(Of Panel)(mdi, "panelGeneralSubMenu").Controls("Erp_Busqueda_CatProdServ_General"), Button).PerformClick()
            Dim pestaña = Contestador.Control(Of TabControl)(mdi, "TabControlX").SelectedTab
            Assert.IsType(Of Erp_Busqueda_CatProdServ_General)(pestaña.Tag)
            Assert.Same(pestaña, pestaña.Controls.OfType(Of Erp_Busqueda_CatProdServ_General).Single().Tag)
            mdi.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnaContraseñaEquivocadaCuentaElIntentoYUnUsuarioInactivoNoEntra()
        CrearUsuario("inactivo", 0, 0)
        Using c As New Contestador()
            ' Answers are matched by message text: the "Intento #" warning gets Yes and the
            ' "INACTIVO" notice gets OK, so no modal box blocks the test.
            c.MsgBox("Intento #", DialogResult.Yes).MsgBox("INACTIVO", DialogResult.OK)
            Dim login = Entrar("admin", "equivocada", c)
            ' IntentosLogin is a private instance field read by reflection: one wrong password
            ' counts 1 and clears the password box.
            Assert.Equal(1, GetType(frmLogin).GetField("IntentosLogin", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(login))
            Assert.Equal("", login.txtPassword.Text)
            Entrar("inactivo", "clave1", c)
            Assert.Equal(2, c.Mensajes.Count)
            Assert.Contains("Intento # 1", c.Mensajes(0))
            Assert.Contains("se encuentra INACTIVO", c.Mensajes(1))
            Assert.False(Formas.MdiPrincipal.Visible)
            login.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnaContraseñaVencidaSeCambiaAntesDeEntrarYLaNuevaEntraDespues()
        ' fum_pass set 400 days back makes this password expired at login.
        CrearUsuario("vencido", 1, 400)
        Using c As New Contestador()
            ' When frmCambiarContraseña appears, the handler types clave2 twice and accepts; the
            ' following "correctamente" box gets OK.
            c.Al("frmCambiarContraseña", Sub(f)
                                             Contestador.Control(Of TextBox)(f, "txtNueva").Text = "clave2"
                                             Contestador.Control(Of TextBox)(f, "txtConfirmar").Text = "clave2"
                                             Contestador.Control(Of Button)(f, "cmdAceptar").PerformClick()
                                         End Sub).MsgBox("correctamente", DialogResult.OK)
            Entrar("vencido", "clave1", c)
            Assert.Single(c.Mensajes)
            Assert.Equal(0, NetVariables.Glb_iRaibmac_ssap)
            Assert.True(Formas.MdiPrincipal.Visible)
            Formas.MdiPrincipal.Close()
            ' Read straight from the table: the new password sits in Contraseña and the previous
            ' one in ult_pass.
            Using cmd As New SqlCommand("SELECT Contraseña, ult_pass FROM Gob_Usuarios WHERE Usuario = 'vencido'", Conexiones.Glb_cnnServer()),
                  r = cmd.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal({"clave2", "clave1"}, {r.GetString(0), r.GetString(1)})
            End Using
            ' The new password goes straight in: still one message, so no change is asked again.
            Entrar("vencido", "clave2", c)
            Assert.True(Formas.MdiPrincipal.Visible)
            Assert.Single(c.Mensajes)
            Formas.MdiPrincipal.Close()
            ' ShowDialog la deja oculta con su dueño; se libera aqui y no en el finalizador
            Formas.frmCambiarContraseña.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub CambiarDeEmpresaCargaSusDatosCierraLasVentanasYVuelveAVestirLaVentana()
        ' Adds company 02 of type T02 and grants it to ADMINISTRADORES, so it shows in admin's
        ' company combo.
        Ejecutar("INSERT INTO Gob_Empresas (Id_Empresa, Empresa, Rfc, Clave, Estatus, Tipo_Empresa) VALUES ('02', 'SEGUNDA EMPRESA', 'XAXX010101000', '02', 'ACTIVO', 'T02'); " &
                 "INSERT INTO Gob_GruposDet (Grupo, Tipo, Elemento) VALUES ('ADMINISTRADORES', 'EMPRESA', '02')")
        Using c As New Contestador()
            Entrar("admin", "admin", c)
            Dim mdi = Formas.MdiPrincipal
            Dim hija As New Form With {.MdiParent = mdi}
            hija.Show()
            Dim cliente = mdi.Controls.OfType(Of MdiClient).Single()
            ' Black on the MdiClient lets the later assertion see that the window was colored
            ' again after the switch.
            cliente.BackColor = Color.Black
            ' Selecting by exact text runs the combo's change handler; the assertions that follow
            ' read its results at once.
            mdi.CboEmpresas.SelectedIndex = mdi.CboEmpresas.FindStringExact("02")
            Assert.Equal("02", NetVariables.Glb_Id_Empresa)
            Assert.Equal("SEGUNDA EMPRESA", NetVariables.GLb_NombreEmpresa)
            Assert.Equal("T02", NetVariables.Glb_CveTipoEmpresa)
            Assert.Equal("   SEGUNDA EMPRESA", mdi.lblEmpresaAplicacion.Text)
            Assert.True(hija.IsDisposed)
            Assert.Equal(ColorTranslator.FromHtml("#336984").ToArgb(), cliente.BackColor.ToArgb())
            mdi.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LaBarraDeEstadoNombraAlUsuarioYALaEmpresaAbierta()
        Ejecutar("INSERT INTO Gob_Empresas (Id_Empresa, Empresa, Rfc, Clave, Estatus, Tipo_Empresa) VALUES ('03', 'TERCERA EMPRESA', 'XAXX010101000', '03', 'ACTIVO', 'T03'); " &
                 "INSERT INTO Gob_GruposDet (Grupo, Tipo, Elemento) VALUES ('ADMINISTRADORES', 'EMPRESA', '03')")
        Using c As New Contestador()
            Entrar("admin", "admin", c)
            Dim mdi = Formas.MdiPrincipal
            ' A lambda rather than a list, so each call reads the status strip anew: trimmed texts
            ' of the visible items.
            Dim barra = Function() mdi.StatusStrip.Items.Cast(Of ToolStripItem).Where(Function(i) i.Visible).Select(Function(i) i.Text.Trim()).ToList()
            Assert.Contains("admin", barra())
            Assert.Contains("EMPRESA DEMO S.A. DE C.V.", barra())
            mdi.CboEmpresas.SelectedIndex = mdi.CboEmpresas.FindStringExact("03")
            Assert.Contains("TERCERA EMPRESA", barra())
            mdi.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ConUnAdministradorDeVentanasLaVentanaPrincipalLlenaLaPantalla()
        ' El openbox de Debian, como en un escritorio; se termina al final y las demas pruebas siguen sin el
        Dim wm = Process.Start(New ProcessStartInfo("openbox") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Gives the window manager a second to start before any form is shown.
            Threading.Thread.Sleep(1000)
            Using c As New Contestador()
                Entrar("admin", "admin", c)
                Dim mdi = Formas.MdiPrincipal
                Dim area = Screen.PrimaryScreen.WorkingArea
                Dim hasta = Date.Now.AddSeconds(10)
                ' Polls up to ten seconds until the window covers the working area and the tab
                ' control reaches the right edge; DoEvents lets resize messages reach the form,
                ' and the Assert below reports a timeout.
                Do Until (mdi.Bounds = area AndAlso mdi.TabControlX.Right = mdi.ClientSize.Width) OrElse Date.Now > hasta
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                Loop
                Assert.Equal(area, mdi.Bounds)
                ' Las pestañas (Dock Fill) se acomodan hasta el borde derecho de la ventana y se ven: no las tapa
                ' el MdiClient, del color del modulo, que ocupa el mismo lugar
                Assert.Equal(mdi.ClientSize.Width, mdi.TabControlX.Right)
                mdi.Refresh()
                Using pixel As New Bitmap(1, 1), g = Graphics.FromImage(pixel)
                    ' Copies the single screen pixel at the centre of the tab control into the 1x1
                    ' bitmap.
                    g.CopyFromScreen(mdi.TabControlX.PointToScreen(New Point(mdi.TabControlX.Width \ 2, mdi.TabControlX.Height \ 2)), Point.Empty, pixel.Size)
                    Assert.NotEqual(ColorTranslator.FromHtml("#336984").ToArgb(), pixel.GetPixel(0, 0).ToArgb())
                End Using
                mdi.Close()
            End Using
        Finally
            ' openbox --exit asks the running instance to quit; the first process then gets up to
            ' five seconds to end.
            Process.Start("openbox", "--exit").WaitForExit()
            wm.WaitForExit(5000)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the list first, since closing a form removes it from Application.OpenForms
        ' during the loop.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub
End Class
