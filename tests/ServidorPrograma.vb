Imports System.IO
Imports misaNix

''' <summary>
''' Una base nueva (db/schema.sql y db/seed.sql) en el sustituto de SQL Server para la coleccion
''' "Programa"; las pruebas conectan el programa a ella por su propio dialogo de conexion.
''' </summary>
Public Class ServidorPrograma
    Implements IDisposable

    Public ReadOnly Sql As SqlServerFixture

    Public Sub New()
        Dim raiz = SqlServerFixture.Raiz()
        Sql = New SqlServerFixture({Path.Combine(raiz, "db", "schema.sql"), Path.Combine(raiz, "db", "seed.sql")})
        ' Lo que el arranque del programa instala (My.MyApplication.OnCreateMainForm)
        Erp_DobleClicCeldas.Glb_InstalaDobleClicCeldas()
    End Sub

    ''' <summary>Llena el dialogo de conexion con este servidor y lo acepta.</summary>
    Public Sub Capturar(f As frmGeneraCadenaConexion)
        f.txtServidor.Text = "127.0.0.1," & Sql.Port
        f.txtUsuario.Text = "sa"
        f.txtPassword.Text = "x"
        f.txtBaseDatos.Text = "misaNix"
        f.cmdAceptar.PerformClick()
    End Sub

    ''' <summary>Deja escrito el archivo de conexion y abre la conexion del programa.</summary>
    Public Sub Conectar()
        File.WriteAllLines(Conexiones.RutaArchivoConexion(), {"127.0.0.1," & Sql.Port, "sa", "x", "misaNix"})
        Assert.True(Conexiones.ValidaArchivoConexion())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sql.Dispose()
    End Sub
End Class

<CollectionDefinition("Programa")>
Public Class ColeccionPrograma
    Implements ICollectionFixture(Of ServidorPrograma)
End Class
