''' <summary>
''' Shows the accounts assigned to one employee in a grid and lets the user switch each one on or
''' off. A caller sets the employee id with SetIdEmpleado before the form loads. The Load handler
''' then runs a stored procedure, fills listaCtas with CtasEmpleado items and binds them through
''' BindGrid. Clicking a row's ClmAsignada cell flips that account's Activo flag and saves the row
''' at once through another stored procedure. If the save returns False, the Load handler runs again
''' to reload the list from the database.
''' </summary>
Public Class ErpNominas_Carga_Cuentas
    ''' <summary>
    ''' Defaults to 0 and is the only input to the load query, so SetIdEmpleado must be called
    ''' before the form's Load event fires.
    ''' </summary>
    Private _idEmpleado As Long
    ''' <summary>
    ''' Rebuilt on every load. The grid is bound to it, and the click handler finds entries in it by
    ''' their Cuenta value.
    ''' </summary>
    Dim listaCtas As List(Of CtasEmpleado)
    Public Sub SetIdEmpleado(_idEmpleado As Long)
        Me._idEmpleado = _idEmpleado
    End Sub

    ''' <summary>
    ''' Needs a non-empty listaCtas, because the title is read from element 0. Load only calls it
    ''' after at least one row has been read. The DataSource is cleared first so that binding the
    ''' rebuilt list refreshes the grid.
    ''' </summary>
    Private Sub BindGrid()
        gvCuentasEmpleado.DataSource = Nothing
        gvCuentasEmpleado.AutoGenerateColumns = False
        gvCuentasEmpleado.Columns(0).DataPropertyName = "Cuenta"
        gvCuentasEmpleado.Columns(1).DataPropertyName = "Cuenta"
        gvCuentasEmpleado.Columns(2).DataPropertyName = "Concepto"
        gvCuentasEmpleado.Columns(3).DataPropertyName = "Activo"

        gvCuentasEmpleado.DataSource = listaCtas
        lblTitulo.Text = String.Format("{0} - {1}", listaCtas(0).IdEmpleado, listaCtas(0).Nombre)
    End Sub

    Private Sub gvCuentasEmpleado_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvCuentasEmpleado.CellContentClick
        ' A RowIndex of -1 is a header click, so only data rows in the ClmAsignada column go on to
        ' toggle and save.
        If ((e.RowIndex >= 0) And e.ColumnIndex.Equals(gvCuentasEmpleado.Columns.IndexOf(gvCuentasEmpleado.Columns("ClmAsignada")))) Then
            ' Column 0 is bound to Cuenta, so its text is the key used to find the matching list
            ' item.
            Dim cuentaSel As String = gvCuentasEmpleado.Rows(e.RowIndex).Cells(0).Value.ToString()
            Dim cta As CtasEmpleado = listaCtas.FirstOrDefault(Function(emp) emp.Cuenta.Equals(cuentaSel))
            cta.Cambiado = True
            ' This flips the bound item itself, so for example an Activo of True becomes False in
            ' both the grid and the record that is saved.
            cta.Activo = Not cta.Activo
            'Guardar cambios
            If (cta.Cambiado) Then
                ' Sends the whole record with the current user. When the procedure returns False,
                ' Load runs again so the grid shows the stored state instead of the flipped value.
                If Not (Conexiones.NOM_SP_RegistraCuentaEmpleado(NetVariables.Glb_Usuario, cta.IdEmpleado, cta.Nombre, cta.Cve_Depto, cta.Concepto, cta.Cuenta, cta.Activo, cta.Cve_Concepto, cta.Mayor, cta.CtaPadre)) Then
                    ErpNominas_Carga_Cuentas_Load(Nothing, Nothing)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Serves both as the form's first load and as the reload after a failed save. Each run
    ''' replaces listaCtas with a new list.
    ''' </summary>
    Private Sub ErpNominas_Carga_Cuentas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using rd As SqlClient.SqlDataReader = Conexiones.Nom_SP_CargaCuentasGtosEmpleado(_idEmpleado)
        listaCtas = New List(Of CtasEmpleado)
        ' With no rows the list stays empty and BindGrid is skipped, so the grid and title keep
        ' whatever they showed before.
        If rd.HasRows Then
            While rd.Read
                Dim cta As New CtasEmpleado

                ' Columns are read by position: 0 as Int64, 6 as Boolean and the rest as strings.
                ' This order must match the stored procedure's result set.
                cta.IdEmpleado = rd.GetInt64(0)
                cta.Nombre = rd.GetString(1)
                cta.Cve_Depto = rd.GetString(2)
                cta.Descripcion = rd.GetString(3)
                cta.Concepto = rd.GetString(4)
                cta.Cuenta = rd.GetString(5)
                cta.Activo = rd.GetBoolean(6)
                cta.Cve_Concepto = rd.GetString(7)
                cta.Mayor = rd.GetString(8)
                cta.CtaPadre = rd.GetString(8)

                listaCtas.Add(cta)
            End While
            BindGrid()
        End If
        End Using
    End Sub

    Private Sub TableLayoutPanel1_Paint(sender As Object, e As PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub
End Class

''' <summary>
''' Holds one account row for an employee, as returned by the load procedure and sent back by the
''' save procedure.
''' </summary>
Class CtasEmpleado
    Private _IdEmpleado As Long
    Private _Nombre As String
    Private _Cve_Depto As String
    Private _Descripcion As String
    Private _Concepto As String
    Private _Cuenta As String
    Private _Activo As Boolean
    Private _Cve_Concepto As String
    Private _Mayor As String
    Private _CtaPadre As String
    ''' <summary>
    ''' Starts False and is set to True by the click handler before each save.
    ''' </summary>
    Private _Cambiado As Boolean = False

    Public Property Nombre As String
        Get
            Return _Nombre
        End Get
        Set(ByVal Value As String)
            _Nombre = Value
        End Set
    End Property

    Public Property Cve_Depto As String
        Get
            Return _Cve_Depto
        End Get
        Set(ByVal Value As String)
            _Cve_Depto = Value
        End Set
    End Property

    Public Property Descripcion As String
        Get
            Return _Descripcion
        End Get
        Set(ByVal Value As String)
            _Descripcion = Value
        End Set
    End Property

    Public Property Concepto As String
        Get
            Return _Concepto
        End Get
        Set(ByVal Value As String)
            _Concepto = Value
        End Set
    End Property

    Public Property Cuenta As String
        Get
            Return _Cuenta
        End Get
        Set(ByVal Value As String)
            _Cuenta = Value
        End Set
    End Property

    Public Property Activo As Boolean
        Get
            Return _Activo
        End Get
        Set(ByVal Value As Boolean)
            _Activo = Value
        End Set
    End Property

    Public Property Cve_Concepto As String
        Get
            Return _Cve_Concepto
        End Get
        Set(ByVal Value As String)
            _Cve_Concepto = Value
        End Set
    End Property

    Public Property Mayor As String
        Get
            Return _Mayor
        End Get
        Set(ByVal Value As String)
            _Mayor = Value
        End Set
    End Property

    Public Property CtaPadre As String
        Get
            Return _CtaPadre
        End Get
        Set(ByVal Value As String)
            _CtaPadre = Value
        End Set
    End Property

    Public Property IdEmpleado As Long
        Get
            Return _IdEmpleado
        End Get
        Set
            _IdEmpleado = Value
        End Set
    End Property

    Public Property Cambiado As Boolean
        Get
            Return _Cambiado
        End Get
        Set
            _Cambiado = Value
        End Set
    End Property
End Class
