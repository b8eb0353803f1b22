' Reads applied payroll detail lines for one year and month from a Firebird database over ODBC and
' passes them to NOM_SP_Imp_Nomina_Microsip. The load handler opens the shared Conexion and fills
' in the year and month defaults. Consultar, run by the query button, needs that open connection:
' it rebuilds dtNominaMicrosip from a five-table join, shows it in Grid, and closes the form
' unless the import returns False. An error in either path shows its message and closes the form.
Imports System.Data.Odbc

Public Class frmSincronizaMicrosip
    Public Conexion As OdbcConnection

    Dim dtNominaMicrosip As New DataTable("dtNominaMicrosip")
    Dim dtExMicrosip As New DataTable("dtExMicrosip")
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If opening the connection fails, the form closes before any query can run, so Consultar
        ' never sees an unopened Conexion from this path.
        On Error GoTo ErrRemLoad

        Conexion = New OdbcConnection
        Conexion.ConnectionString = "Dsn=Firebird;Uid=SYSDBA; Pwd=<password>;"
        Conexion.Open()
        txtEjercicio.Text = Now.Year
        cboMes.Text = NombreMes(Now.Month)



        Exit Sub
ErrRemLoad:
        MsgBox("Error al intentar conectarse a la Bd de Microsip" & Err.Description, vbExclamation, "")
        Close()
    End Sub
    ''' <summary>
    ''' Declares the same columns the query selects, in the same order, except DIAS_PERIODO.
    ''' </summary>
    Sub Creardtable()
        dtNominaMicrosip.Columns.Add("Id_Empresa", GetType(String))
        dtNominaMicrosip.Columns.Add("Nomina_Id", GetType(Int32))
        dtNominaMicrosip.Columns.Add("Fecha_Pago", GetType(Date))
        dtNominaMicrosip.Columns.Add("Pago_Nomina_Id", GetType(Int32))
        dtNominaMicrosip.Columns.Add("Tipo_Nom", GetType(String))
        dtNominaMicrosip.Columns.Add("Empleado_Id", GetType(Int32))
        dtNominaMicrosip.Columns.Add("Numero", GetType(Int32))
        dtNominaMicrosip.Columns.Add("NSS", GetType(String))
        dtNominaMicrosip.Columns.Add("Apellido_Paterno", GetType(String))
        dtNominaMicrosip.Columns.Add("Apellido_Materno", GetType(String))

        dtNominaMicrosip.Columns.Add("Nombres", GetType(String))
        dtNominaMicrosip.Columns.Add("Concepto_No_Id", GetType(Int32))
        dtNominaMicrosip.Columns.Add("Nombre", GetType(String))
        dtNominaMicrosip.Columns.Add("Naturaleza", GetType(String))
        dtNominaMicrosip.Columns.Add("Tipo", GetType(String))
        dtNominaMicrosip.Columns.Add("Clave", GetType(String))
        dtNominaMicrosip.Columns.Add("Tipo_Sat", GetType(String))
        dtNominaMicrosip.Columns.Add("Forma_Pago", GetType(String))
        dtNominaMicrosip.Columns.Add("Cuota", GetType(Double))
        dtNominaMicrosip.Columns.Add("Unidades", GetType(Decimal))
        dtNominaMicrosip.Columns.Add("Importe", GetType(Double))
        dtNominaMicrosip.Columns.Add("Importe_Gravable", GetType(Double))
        dtNominaMicrosip.Columns.Add("Importe_Exento", GetType(Double))
        dtNominaMicrosip.Columns.Add("Tipo_Otros_Pagos_Sat", GetType(String))
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdConsultar.Click
        Consultar()
    End Sub
    Private Sub Consultar()
        On Error GoTo ErrRem
        ' A new DataTable replaces the old one, so Fill builds the columns from the query result
        ' rather than from Creardtable.
        dtNominaMicrosip = Nothing
        dtNominaMicrosip = New DataTable("dtConsulta")
        dtNominaMicrosip.Rows.Clear()

        ' Blank fields fall back to the current year and month, so the WHERE clause always gets
        ' values to compare.
        If Len(Trim(txtEjercicio.Text)) <= 0 Then txtEjercicio.Text = Now.Year
        If Len(Trim(cboMes.Text)) <= 0 Then cboMes.Text = NombreMes(Now.Month)

        ' Glb_Id_Empresa is written into the SQL as a literal, so every returned row carries that
        ' company id as its first column.
        Dim strSQL As String = " Select '" & Glb_Id_Empresa & "' Id_empresa,"
        strSQL &= " NOM.NOMINA_ID,"
        strSQL &= " NOM.FECHA_PAGO,"
        strSQL &= " P.PAGO_NOMINA_ID,"
        strSQL &= " NOM.TIPO_NOM,"
        strSQL &= " NOM.DIAS_PERIODO,"
        strSQL &= " E.EMPLEADO_ID,"
        strSQL &= " E.NUMERO,"
        strSQL &= " E.REG_IMSS AS NSS,"
        strSQL &= " E.APELLIDO_PATERNO,"
        strSQL &= " E.APELLIDO_MATERNO,"
        strSQL &= " E.NOMBRES,"
        strSQL &= " C.CONCEPTO_NO_ID,"
        strSQL &= " C.NOMBRE,"
        strSQL &= " C.NATURALEZA,"
        strSQL &= " C.TIPO,"
        strSQL &= " C.CLAVE,"
        strSQL &= " C.TIPO_SAT,"
        strSQL &= " C.FORMA_PAGO,"
        strSQL &= " D.CUOTA,"
        strSQL &= " D.UNIDADES,"
        strSQL &= " D.IMPORTE,"
        strSQL &= " D.IMPORTE_GRAVABLE,"
        strSQL &= " D.IMPORTE_EXENTO,"
        strSQL &= " D.TIPO_OTROS_PAGOS_SAT"
        strSQL &= " From NOMINAS NOM"
        strSQL &= " INNER Join PAGOS_NOMINA P ON NOM.NOMINA_ID=P.NOMINA_ID"
        strSQL &= " INNER Join EMPLEADOS E ON P.EMPLEADO_ID=E.EMPLEADO_ID"
        strSQL &= " INNER Join PAGOS_NOMINA_DET D ON D.PAGO_NOMINA_ID=P.PAGO_NOMINA_ID"
        strSQL &= " INNER Join CONCEPTOS_NO C ON C.CONCEPTO_NO_ID=D.CONCEPTO_NO_ID"
        strSQL &= " WHERE"
        ' Only payrolls with APLICADO='S' are read.
        strSQL &= " NOM.APLICADO='S' "

        ' ODBC binds "?" placeholders by position, not by name, so the "@Ejercicio" name used
        ' below has no effect on which value fills this slot.
        strSQL &= " And EXTRACT( YEAR FROM NOM.FECHA_PAGO) = ?"

        ' Whatever NumeroMes returns for the selected month text is placed directly into the SQL.
        strSQL &= " And EXTRACT( MONTH FROM NOM.FECHA_PAGO) = " & NumeroMes(Trim(cboMes.Text))


        ' Rows come grouped by employee, then by concept, which is the order the import receives
        ' them in.
        strSQL &= " ORDER BY E.EMPLEADO_ID, C.CONCEPTO_NO_ID"

        Dim da As New OdbcDataAdapter(strSQL, Conexion)
        da.SelectCommand.Parameters.AddWithValue("@Ejercicio", txtEjercicio.Text)
        Dim ds As New DataSet
        da.Fill(dtNominaMicrosip)
        If dtNominaMicrosip.Rows.Count > 0 Then
            Grid.DataSource = dtNominaMicrosip
            ' The grid is bound before the import runs, so the rows stay visible if the import
            ' returns False and the form stays open.
            If NOM_SP_Imp_Nomina_Microsip(dtNominaMicrosip) Then
                MsgBox("La información ha sido sincronizada satisfactoriamente ",
                       vbInformation + MsgBoxStyle.OkCancel)
                Me.Close()
                Exit Sub
            Else
                MsgBox("No fue posible sincronizar la información con la BD de Microsip", vbExclamation)
            End If
        Else
            Grid.DataSource = Nothing
            ' With no matching rows the grid is cleared and the form closes, whichever button is
            ' pressed in the message box.
            MsgBox("No se encontro informacion para sincronizar con la BD de Microsip",
                   vbExclamation + MsgBoxStyle.OkCancel)
            Me.Close()
            Exit Sub
        End If
        Exit Sub
ErrRem:
        MsgBox(Err.Description, vbCritical)
        Close()
    End Sub

    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Only the height follows the form, leaving 150 pixels for the controls outside the grid.
        ' A form shorter than 150 pixels gives a negative value.
        Grid.Height = Me.Height - 150
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles cmd_Cancelar.Click
        Close()
    End Sub
End Class
