Imports System.Data.SqlClient
Imports System.IO

''' <summary>Un sustituto de SQL Server con un esquema pequeño propio de estas pruebas.</summary>
Public Class EsquemaSustituto
    Implements IDisposable

    ''' <summary>
    ''' Started in the constructor with the generated script loaded. Conectar opens its
    ''' ConnectionString, and Dispose stops it before the script file is deleted.
    ''' </summary>
    Public ReadOnly Sql As SqlServerFixture
    ''' <summary>
    ''' A GUID in the name gives each fixture instance its own script in the temp folder, so
    ''' concurrent runs do not overwrite one another. The field initializer runs before the
    ''' constructor body, so the path is set when the script is written.
    ''' </summary>
    Private ReadOnly Script As String = Path.Combine(Path.GetTempPath(), "misaNix-esquema-" & Guid.NewGuid().ToString("N") & ".sql")

    Public Sub New()
        File.WriteAllText(Script,
"CREATE TABLE Gob_Perfiles (Id_Perfil INT IDENTITY(1,1) PRIMARY KEY, Perfil NVARCHAR(100) NOT NULL)
CREATE TABLE Gob_Grupos (Id_Grupo INT IDENTITY(1,1) PRIMARY KEY, Grupo NVARCHAR(100) NOT NULL)
CREATE TABLE Nom_Empleados (Id_Empleado INT PRIMARY KEY, Nombre NVARCHAR(200), Fecha_Ingreso DATE)
CREATE TABLE Gob_Usuarios (Id INT IDENTITY(1,1) PRIMARY KEY, Usuario NVARCHAR(100) NOT NULL UNIQUE, [Contraseña] NVARCHAR(100),
  TipoPerfil NVARCHAR(20), Correo NVARCHAR(100), Estatus INT NOT NULL DEFAULT 1, Empleado INT, Id_Empresa_Default NVARCHAR(10),
  Id_Sucursal_Default NVARCHAR(10), fum_pass DATETIME, ult_pass NVARCHAR(100), chk_Log BIT DEFAULT 0,
  Id_Perfil INT NOT NULL REFERENCES Gob_Perfiles (Id_Perfil), Id_Grupo INT NOT NULL REFERENCES Gob_Grupos (Id_Grupo))
CREATE TABLE Nom_Rel_Checador_Usuario (Id_Checador INT, Id_Usuario NVARCHAR(100))
CREATE TABLE NetParametros (Parametro NVARCHAR(100) PRIMARY KEY, Valor NVARCHAR(200))
CREATE TYPE dbo.TT_Renglon AS TABLE (Clave NVARCHAR(10), Importe DECIMAL(18,2))
GO
CREATE PROCEDURE dbo.SP_Totaliza @Renglones dbo.TT_Renglon READONLY, @Total DECIMAL(18,2) OUTPUT, @msg NVARCHAR(250) OUTPUT
AS
BEGIN
    SET NOCOUNT ON
    SELECT @Total = SUM(Importe) FROM @Renglones
    SET @msg = CAST((SELECT COUNT(*) FROM @Renglones) AS VARCHAR(10)) + ' renglones'
    RETURN 5
END
GO
INSERT INTO Gob_Perfiles (Perfil) VALUES (N'Administrador')
INSERT INTO Gob_Grupos (Grupo) VALUES (N'GENERAL')
INSERT INTO Nom_Empleados VALUES (1, N'José Peña', '2024-01-15'), (2, N'Ana Ruiz', '2023-06-01')
INSERT INTO Gob_Usuarios (Usuario, Contraseña, TipoPerfil, Correo, Empleado, Id_Empresa_Default, Id_Sucursal_Default, fum_pass, Id_Perfil, Id_Grupo)
  VALUES ('admin', 'admin', 'ADMIN', 'admin@misanix', 1, '01', '001', DATEADD(DAY, -40, GETDATE()), 1, 1)
INSERT INTO Nom_Rel_Checador_Usuario VALUES (1, 'admin'), (2, 'admin')
INSERT INTO NetParametros VALUES ('VIGENCIA_PASS', '30')
")
        Sql = New SqlServerFixture({Script})
    End Sub

    ''' <summary>
    ''' Each call opens a new connection that the caller owns and must dispose; every test wraps it
    ''' in Using.
    ''' </summary>
    Public Function Conectar() As SqlConnection
        Dim c As New SqlConnection(Sql.ConnectionString)
        c.Open()
        Return c
    End Function

    ''' <summary>
    ''' The server process is stopped and its database files removed before the script is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sql.Dispose()
        File.Delete(Script)
    End Sub
End Class

''' <summary>Las reglas del sustituto de SQL Server (stubs/SqlServer) con el SqlClient de Mono.</summary>
Public Class SqlServerStandInTests
    Implements IClassFixture(Of EsquemaSustituto)

    ''' <summary>
    ''' One instance is shared by every test in the class, so all tests see the same database. The
    ''' tests that write either roll back or leave values unchanged, so the seeded counts hold in
    ''' any test order.
    ''' </summary>
    Private ReadOnly Esquema As EsquemaSustituto

    Public Sub New(esquema As EsquemaSustituto)
        Me.Esquema = esquema
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as Object. Callers compare it with Integer
    ''' literals, which works because COUNT(*) yields an int.
    ''' </summary>
    Private Function Valor(c As SqlConnection, sql As String) As Object
        Using cmd As New SqlCommand(sql, c)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' El texto de frmLogin.EstableceSql.
    Private Const ConsultaLogin As String =
        " Declare @PASS_VIGENCIA AS nvarchar(100) =''" &
        " Set @PASS_VIGENCIA = COALESCE((Select Valor from NetParametros where Parametro='VIGENCIA_PASS'),'30')" &
        " Select  U.Id,U.usuario, Coalesce(E.Nombre,U.Usuario)Nombre, U.TipoPerfil, G.grupo,  P.Perfil, " &
        " U.Correo, Case When U.Estatus=1 then 'ACTIVO' WHEN U.Estatus=0 THEN 'INACTIVO' ELSE 'CANCELADO' END AS Estatus, " &
        " Coalesce(U.Empleado,0) as Id_Empleado,  Coalesce(U.Id_Empresa_Default,'') as Id_Empresa_Default, " &
        " Coalesce(U.Id_Sucursal_Default,'') as Id_Sucursal_Default, " &
        " Case WHEN  DATEDIFF(DAY,COALESCE(U.fum_pass,getdate()),GETDATE())>=@PASS_VIGENCIA THEN 1 ELSE 0 END iCambiar_Pass," &
        " COALESCE(U.fum_pass, getdate()) fum_pass, COALESCE(U.ult_pass,'') ult_pass, COALESCE(U.contraseña,'') act_pass," &
        " COALESCE(U.chk_Log,0) chk_Log,        " &
        " Coalesce((Select COUNT(*)  From Nom_Rel_Checador_Usuario K  Where K.Id_Usuario = U.Usuario),0) iSincronizaChecador" &
        " From Gob_Usuarios U   Inner join Gob_Perfiles P on P.Id_Perfil=U.Id_Perfil  inner join Gob_Grupos G on G.Id_Grupo = U.Id_Grupo " &
        " Left join Nom_Empleados E on E.Id_Empleado = U.Empleado  Where U.Usuario = @Usuario And U.Contraseña = @Contraseña"

    <Fact>
    Public Sub ConsultaDeLoginConSusDosParametros()
        ' User is passed as 'ADMIN' yet matches the stored 'admin' because text comparison ignores
        ' case. Traced through the query: fum_pass is 40 days back and 40 >= 30, so iCambiar_Pass
        ' is 1. Two Nom_Rel_Checador_Usuario rows give iSincronizaChecador 2, and Nombre comes
        ' from employee 1 through the left join. The final Read is False because Usuario is
        ' UNIQUE.
        Using c = Esquema.Conectar(), cmd As New SqlCommand(ConsultaLogin, c)
            cmd.Parameters.Add("@Usuario", SqlDbType.NVarChar, 100).Value = "ADMIN"
            cmd.Parameters.Add("@Contraseña", SqlDbType.NVarChar, 100).Value = "admin"
            Using r = cmd.ExecuteReader()
                Assert.True(r.HasRows)
                Assert.True(r.Read())
                Assert.Equal("José Peña", r("Nombre"))
                Assert.Equal("ACTIVO", r("Estatus"))
                Assert.Equal(1, r("iCambiar_Pass"))
                Assert.Equal(2, r("iSincronizaChecador"))
                Assert.IsType(Of DateTime)(r("fum_pass"))
                Assert.Equal("001", r("Id_Sucursal_Default"))
                Assert.False(r.Read())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LectorAbiertoMientrasCorreOtroComandoEnLaMismaConexion()
        ' Relies on MultipleActiveResultSets=True in the fixture's connection string. The reader
        ' stays on row 1 while another command runs on the same connection, then advances to row
        ' 2, Ana Ruiz (Id 2).
        Using c = Esquema.Conectar(), cmd As New SqlCommand("SELECT Id_Empleado, Nombre FROM Nom_Empleados ORDER BY Id_Empleado", c)
            Using r = cmd.ExecuteReader()
                Assert.True(r.Read())
                Using otro As New SqlCommand("SELECT COUNT(*) FROM Gob_Usuarios", c)
                    Assert.Equal(1, otro.ExecuteScalar())
                End Using
                Assert.True(r.Read())
                Assert.Equal("Ana Ruiz", r("Nombre"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProcedimientoConParametrosDeSalidaYDeTabla()
        ' Columns follow TT_Renglon's order and types. Expected results: 10.25 + 5 = 15.25 for
        ' @Total, a COUNT of 2 gives '2 renglones', and RETURN 5 lands in the ReturnValue
        ' parameter.
        Dim renglones As New DataTable()
        renglones.Columns.Add("Clave", GetType(String))
        renglones.Columns.Add("Importe", GetType(Decimal))
        renglones.Rows.Add("A", 10.25D)
        renglones.Rows.Add("B", 5D)
        Using c = Esquema.Conectar(), cmd As New SqlCommand("dbo.SP_Totaliza", c)
            cmd.CommandType = CommandType.StoredProcedure
            Dim tabla = cmd.Parameters.AddWithValue("@Renglones", renglones)
            tabla.SqlDbType = SqlDbType.Structured
            tabla.TypeName = "dbo.TT_Renglon"
            Dim total = cmd.Parameters.Add("@Total", SqlDbType.Decimal)
            total.Precision = 18 : total.Scale = 2 : total.Direction = ParameterDirection.Output
            cmd.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            cmd.Parameters.Add("@ret", SqlDbType.Int).Direction = ParameterDirection.ReturnValue
            cmd.ExecuteNonQuery()
            Assert.Equal(15.25D, cmd.Parameters("@Total").Value)
            Assert.Equal("2 renglones", cmd.Parameters("@msg").Value)
            Assert.Equal(5, cmd.Parameters("@ret").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NocountDelProcedimientoTerminaConEl()
        ' No @Renglones is passed here. What matters is the following UPDATE on the same
        ' connection: it must still report 2 affected rows, which holds only if the procedure's
        ' SET NOCOUNT ON ends when the procedure does.
        Using c = Esquema.Conectar(), cmd As New SqlCommand("EXEC dbo.SP_Totaliza @Total = NULL, @msg = NULL", c)
            cmd.ExecuteNonQuery()
            Using upd As New SqlCommand("UPDATE Nom_Empleados SET Nombre = Nombre", c)
                Assert.Equal(2, upd.ExecuteNonQuery())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DecimalEnteroDivideConDecimalesYEnteroEntreEnteroNo()
        ' One batch creates a temp table, fills it and queries it. x is DECIMAL(18,2), so 10 / 20
        ' = 0.5 keeps its decimals; n is INT, so 7 / 2 truncates to 3.
        Using c = Esquema.Conectar(), cmd As New SqlCommand("CREATE TABLE #d (x DECIMAL(18,2), n INT) INSERT INTO #d VALUES (10, 7) SELECT x / 20, n / 2 FROM #d", c)
            Using r = cmd.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal(0.5D, Convert.ToDecimal(r(0)))
                Assert.Equal(3, Convert.ToInt32(r(1)))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TransaccionDeshecha()
        Using c = Esquema.Conectar()
            Dim t = c.BeginTransaction()
            Using cmd As New SqlCommand("INSERT INTO NetParametros (Parametro, Valor) VALUES (@p, 'x')", c, t)
                cmd.Parameters.AddWithValue("@p", "DESHECHO")
                Assert.Equal(1, cmd.ExecuteNonQuery())
            End Using
            ' After Rollback, the insert that reported 1 row is gone, so the count is 0. This also
            ' leaves the shared database as seeded.
            t.Rollback()
            Assert.Equal(0, Valor(c, "SELECT COUNT(*) FROM NetParametros WHERE Parametro = 'DESHECHO'"))
        End Using
    End Sub

    <Fact>
    Public Sub MasUneTextosYSumaNumeros()
        ' + concatenates when both sides are text ('AB') and adds when both are integers (3).
        Using c = Esquema.Conectar(), cmd As New SqlCommand("SELECT 'A' + 'B', 1 + 2", c), r = cmd.ExecuteReader()
            Assert.True(r.Read())
            Assert.Equal("AB", r(0))
            Assert.Equal(3, r(1))
        End Using
    End Sub

    <Fact>
    Public Sub TopLimitaLosRenglones()
        Using c = Esquema.Conectar()
            Dim t As New DataTable()
            ' Sorted ascending by Nombre, 'Ana Ruiz' comes before 'José Peña', and TOP 1 keeps
            ' only that row.
            Using a As New SqlDataAdapter("SELECT TOP 1 Nombre FROM Nom_Empleados ORDER BY Nombre", c)
                a.Fill(t)
            End Using
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal("Ana Ruiz", t.Rows(0)("Nombre"))
        End Using
    End Sub

    <Fact>
    Public Sub TextoSinDistinguirMayusculas()
        Using c = Esquema.Conectar()
            ' The stored value is 'José Peña'. The uppercase literal, accents included, matches it
            ' because comparison ignores case.
            Assert.Equal(1, Valor(c, "SELECT COUNT(*) FROM Nom_Empleados WHERE Nombre = 'JOSÉ PEÑA'"))
        End Using
    End Sub

    <Fact>
    Public Sub FechaComoTextoDiaMesAñoYCompacto()
        Using c = Esquema.Conectar()
            ' Fecha_Ingreso for employee 1 is 2024-01-15. Both the day/month/year text and the
            ' compact yyyymmdd text must convert to that date.
            Assert.Equal(1, Valor(c, "SELECT COUNT(*) FROM Nom_Empleados WHERE Fecha_Ingreso = '15/01/2024'"))
            Assert.Equal(1, Valor(c, "SELECT COUNT(*) FROM Nom_Empleados WHERE Fecha_Ingreso = '20240115'"))
        End Using
    End Sub

    <Fact>
    Public Sub LlaveDuplicadaDaError2627()
        ' 'vigencia_pass' differs from the seeded 'VIGENCIA_PASS' only in case, and the
        ' case-insensitive primary key rejects it. 2627 is SQL Server's error number for a PRIMARY
        ' KEY or UNIQUE violation. The failed insert leaves the shared table unchanged.
        Using c = Esquema.Conectar(), cmd As New SqlCommand("INSERT INTO NetParametros (Parametro, Valor) VALUES ('vigencia_pass', '1')", c)
            Dim e = Assert.Throws(Of SqlException)(Sub() cmd.ExecuteNonQuery())
            Assert.Equal(2627, e.Number)
        End Using
    End Sub
End Class
