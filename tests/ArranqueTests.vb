Imports System.IO
Imports System.Reflection
Imports misaNix

''' <summary>
''' El arranque del programa: My.Application crea frmLogin como forma principal; sin archivo de
''' conexion, el login abre primero frmGeneraCadenaConexion, y lo que ahi se captura es con lo que
''' el programa se conecta.
''' </summary>
<Collection("Programa")>
Public Class ArranqueTests
    Private ReadOnly Servidor As ServidorPrograma

    Public Sub New(servidor As ServidorPrograma)
        Me.Servidor = servidor
    End Sub

    <Fact>
    Public Sub ElArranqueAbreElLoginYSinArchivoPidePrimeroLaConexion()
        ' Deleting the connection file means the login has no stored connection, so it has to ask
        ' for one before anything else; the list of seen forms below must then hold exactly that
        ' one dialog.
        File.Delete(Conexiones.RutaArchivoConexion())
        Dim app As New misaNix.My.MyApplication()
        ' OnCreateMainForm and MainForm are non-public on the application base, so reflection runs
        ' the program's own startup choice of main form and reads back what it set, without
        ' starting a message loop.
        GetType(misaNix.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim login As Form = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
        Assert.IsType(Of frmLogin)(login)

        Dim vistos As New List(Of String)
        ' The handler is registered before Show because the connection dialog opens during Show;
        ' the values captured there are expected in the connection file one per line (server with
        ' port, user, password, database) and in the open connection.
        Using c As New Contestador()
            c.Al("frmGeneraCadenaConexion", Sub(f)
                                                 vistos.Add(f.Name)
                                                 Servidor.Capturar(DirectCast(f, frmGeneraCadenaConexion))
                                             End Sub)
            login.Show()
        End Using

        Dim v = GetType(frmLogin).Assembly.GetName().Version
        Assert.Equal("misaNix - Version : " & v.ToString(), login.Text)
        Assert.Equal({"frmGeneraCadenaConexion"}, vistos)
        Assert.Equal({"127.0.0.1," & Servidor.Sql.Port, "sa", "x", "misaNix"}, File.ReadAllLines(Conexiones.RutaArchivoConexion()))
        Assert.Equal(ConnectionState.Open, Conexiones.Glb_cnnServer().State)
        Assert.Contains("127.0.0.1," & Servidor.Sql.Port, Conexiones.Glb_cnnServer().DataSource)
        login.Close()
    End Sub
End Class
