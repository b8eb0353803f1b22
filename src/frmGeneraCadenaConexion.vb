Imports System.IO

'=============================================================================================
'//  Genera el archivo de conexion que lee ValidaArchivoConexion:                          ====
'//  servidor, usuario, contraseña y base de datos, un dato por linea                      ====
'=============================================================================================
Public Class frmGeneraCadenaConexion

    ''' <summary>
    ''' Prefills the fields only when the file has at least four lines, read in the order server,
    ''' user, password, database; extra lines are ignored and a shorter file leaves every field
    ''' blank.
    ''' </summary>
    Private Sub frmGeneraCadenaConexion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If File.Exists(RutaArchivoConexion()) Then
            Dim l() As String = File.ReadAllLines(RutaArchivoConexion())
            If l.Length >= 4 Then
                txtServidor.Text = l(0)
                txtUsuario.Text = l(1)
                txtPassword.Text = l(2)
                txtBaseDatos.Text = l(3)
            End If
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Server and database are required, while user and password may be saved empty.
        If Trim(txtServidor.Text) = "" Or Trim(txtBaseDatos.Text) = "" Then
            MsgBox("Captura el servidor y la base de datos", MsgBoxStyle.Exclamation, "Conexion")
            Exit Sub
        End If
        ' Writes the trimmed values one per line in the order the load reads them, replacing any
        ' existing file.
        File.WriteAllLines(RutaArchivoConexion(), {Trim(txtServidor.Text), Trim(txtUsuario.Text), Trim(txtPassword.Text), Trim(txtBaseDatos.Text)})
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' With no connection file, End terminates the whole application instead of only closing
        ' this form.
        If File.Exists(RutaArchivoConexion()) = False Then End
        Me.Close()
    End Sub

End Class
