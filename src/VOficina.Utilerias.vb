Partial Module VOficina
    ''' <summary>
    ''' Opens a form class of this assembly by name, matched ignoring case, as a borderless,
    ''' fill-docked MDI child of MdiPrincipal. If a form with that name is already open, it is
    ''' selected, maximized and brought to the front instead. Returns the form. Returns Nothing for
    ''' a null or empty name, when creation fails, or when the created object isn't a Form.
    ''' </summary>
    Public Function lF_oFormulario(ByVal vsNombre As String) As Object
        If Not String.IsNullOrEmpty(vsNombre) Then

            Dim executingAssembly As System.Reflection.Assembly
            Dim oform As System.Windows.Forms.Form
            Dim nombreFormulario As String

            executingAssembly = System.Reflection.Assembly.GetExecutingAssembly()

            ' The first type whose Name matches ignoring case wins, and vsNombre becomes
            ' Namespace.Name so CreateInstance gets a full name. If nothing matches, vsNombre
            ' keeps the raw input and nombreFormulario stays Nothing.
            For Each icType As System.Type In executingAssembly.GetTypes()
                If icType.Name.ToUpperInvariant() = vsNombre.ToUpperInvariant() Then
                    vsNombre = icType.Namespace & "." & icType.Name
                    nombreFormulario = icType.Name
                    Exit For
                End If
            Next icType

            ' Verificar formulario abierto
            oform = System.Windows.Forms.Application.OpenForms.OfType(Of System.Windows.Forms.Form)().Where(Function(frm) frm.Name = nombreFormulario).SingleOrDefault()

            If oform Is Nothing Then
                Try
                    ' Crear Instancia del formulario
                    Dim oFormType As Object = executingAssembly.CreateInstance(vsNombre)
                    oform = TryCast(oFormType, System.Windows.Forms.Form)

                    ' Members are set by late binding on Object. MdiParent is assigned before Show
                    ' so the form opens inside the main window.
                    With oFormType
                        ' Establecer el MDI
                        .MdiParent = MdiPrincipal

                        .FormBorderStyle = Windows.Forms.FormBorderStyle.None
                        .Dock = Windows.Forms.DockStyle.Fill

                        ' Mostrar Formulario requerido
                        .Show()

                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en pantalla de destino.")
                End Try

            Else
                oform.Select()

                ' Before maximizing, the MDI parent's maximum size is capped to the working area
                ' of the screen it is on.
                MdiPrincipal.MaximumSize = System.Windows.Forms.Screen.FromRectangle(MdiPrincipal.Bounds).WorkingArea.Size
                oform.WindowState = FormWindowState.Maximized
                oform.BringToFront()
            End If

            Return oform
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Relabels btn as "&amp;Mostrar" (Alt+M shortcut) only when the company type is "T02";
    ''' otherwise the design text stays.
    ''' </summary>
    Public Sub btnMostrar(ByRef btn As Button)
        If Glb_CveTipoEmpresa = "T02" Then
            btn.Text = "&Mostrar"
        End If
    End Sub
    ''' <summary>
    ''' Binds Combo to level-3 accounts in cuentasctb whose id starts with 1105. It shows nombre
    ''' (column 1) and keeps id_cuentactb (column 0) as the value; column captions default to the
    ''' column names. Errors only show a message.
    ''' </summary>
    Public Sub pubRellenarCboDeudores(Combo As ComboBox)
        On Error GoTo Err_pubRellenarCboDeudores

        Dim Cnn As SqlClient.SqlConnection
        Dim Sql As String
        Dim Cmm As SqlClient.SqlCommand
        Dim Da As SqlClient.SqlDataAdapter
        Dim Dt As DataSet

        Sql = "select id_cuentactb,nombre from cuentasctb  WHERE id_cuentactb like '1105%' and nivel =3"
        Cmm = New SqlClient.SqlCommand(Sql, Glb_cnnServer)
        Da = New SqlClient.SqlDataAdapter(Cmm)
        Dt = New DataSet
        Da.Fill(Dt)
        Combo.DataSource = Dt.Tables(0)
        Combo.DisplayMember = Dt.Tables(0).Columns(1).Caption.ToString
        Combo.ValueMember = Dt.Tables(0).Columns(0).Caption.ToString.Trim
        Cmm = Nothing


        Exit Sub

Err_pubRellenarCboDeudores:
        Cmm = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( pubRellenarCboDeudores )")
    End Sub

    ''' <summary>
    ''' Finds the expense account for a department in Tablas (Tabla REL_DEPTO_GASTO, clave = trimmed
    ''' Depto) and returns campo1. No match returns empty text, and with several matches the last
    ''' row read wins. A NULL campo1 makes CStr fail, which leads to the handler, a message and
    ''' empty text.
    ''' </summary>
    Public Function TraeCtaGastoxDepto(Depto As String) As String
        On Error GoTo Err_TraeCtaGastoxDepto
        Dim _CuentaGasto As String

        _CuentaGasto = ""
        Dim _Sql As String
        Dim Cnn As SqlClient.SqlConnection
        Dim Cmm As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader


        _Sql = ""
        _Sql &= " Select campo1"
        _Sql &= " From Tablas "
        _Sql &= " Where Tabla= 'REL_DEPTO_GASTO' and clave =@clave"
        Cmm = New SqlClient.SqlCommand(_Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@clave", Trim(Depto))
        Dr = Cmm.ExecuteReader

        If Dr.HasRows = False Then
            Dr.Close()
            Return _CuentaGasto
        End If

        While Dr.Read
            _CuentaGasto = CStr(Dr("campo1"))
        End While
        Dr.Close()

        Dr = Nothing

        Return _CuentaGasto
Err_TraeCtaGastoxDepto:
        _CuentaGasto = ""
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraeCtaGastoxDepto )")
        Return _CuentaGasto
    End Function
    ''' <summary>
    ''' Same lookup in Tablas under CTACTB_EMPLEADO; the argument is used as the clave even though
    ''' it is named Depto.
    ''' </summary>
    Public Function TraeCtaEmpleado(Depto As String) As String
        On Error GoTo Err_TraeCtaEmpleado
        Dim _CuentaEmpleado As String
        _CuentaEmpleado = ""
        Dim _Sql As String
        Dim Cnn As SqlClient.SqlConnection
        Dim Cmm As SqlClient.SqlCommand
        Dim Dr As SqlClient.SqlDataReader

        _Sql = ""
        _Sql &= " Select campo1"
        _Sql &= " From Tablas "
        _Sql &= " Where Tabla= 'CTACTB_EMPLEADO' And clave =@clave"
        Cmm = New SqlClient.SqlCommand(_Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@clave", Trim(Depto))
        Dr = Cmm.ExecuteReader

        If Dr.HasRows = False Then
            Dr.Close()
            Return _CuentaEmpleado
        End If

        While Dr.Read
            _CuentaEmpleado = CStr(Dr("campo1"))
        End While
        Dr.Close()

        Dr = Nothing

        Return _CuentaEmpleado
Err_TraeCtaEmpleado:
        _CuentaEmpleado = ""
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( TraeCtaEmpleado )")
        Return _CuentaEmpleado
    End Function
    ''' <summary>
    ''' Returns how many Grupo_Articulos rows of the current company (Glb_Id_Empresa) have this
    ''' group, so any non-zero value means it exists. Errors return 0 after a message, which callers
    ''' can't tell apart from "not found".
    ''' </summary>
    Public Function ExisteGrupoArticulos(Grupo As String) As Integer
        On Error GoTo Err_ExisteGrupoArticulos

        ' Valida que no exista ya ese grupo de articulo
        Dim _Sql As String
        Dim Cmm As SqlClient.SqlCommand
        Dim _Existe As Integer

        _Sql = ""
        _Sql &= " Select COUNT(*) As Cuenta         "
        _Sql &= " From Grupo_Articulos              "
        _Sql &= " Where Id_Empresa = @Id_Empresa "
        _Sql &= " And Grupo = @Grupo"

        Cmm = New SqlClient.SqlCommand(_Sql, Glb_cnnServer)
        Cmm.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
        Cmm.Parameters.AddWithValue("@Grupo", Trim(Grupo))
        _Existe = Cmm.ExecuteScalar

        Return _Existe

Err_ExisteGrupoArticulos:
        _Existe = 0
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "Error ( ExisteGrupoArticulos )")
        Return _Existe
    End Function


    ''' <summary>
    ''' KeyPress filter. Digits, control keys and a first decimal point pass; a second point or any
    ''' other character is blocked. Control keys return early, so Backspace is never blocked. When
    ''' the text already holds a point, an accepted key is refused once there are two decimals and
    ''' the caret is after the point. With "12.34" and the caret at 5, DecimalPortion is "34" and 5
    ''' &gt; 2, so Handled is True. With the caret at 1, the integer part can still grow.
    ''' </summary>
    Public Sub Key_NumerosyDecimal(ByVal CajaTexto As TextBox, ByVal e As KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = True Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) = True Then
            e.Handled = False
            Exit Sub
        ElseIf CStr(e.KeyChar) = "." = True And CajaTexto.Text.IndexOf(".") <> -1 Then
            e.Handled = True
        ElseIf CStr(e.KeyChar) = "." = True Then
            e.Handled = False
        Else
            e.Handled = True
        End If
        Dim indexOfDecimal = CajaTexto.Text.IndexOf(".")
        ' Verificar que no exista más de 2 decimales 
        If Not e.Handled AndAlso indexOfDecimal >= 0 Then
            Dim DecimalPortion As String = CajaTexto.Text.Substring(indexOfDecimal + 1)
            e.Handled = (DecimalPortion.Length = 2 AndAlso CajaTexto.SelectionStart > indexOfDecimal) ' Desactivar la entrada si ya tiene 2 decimales

        End If
    End Sub

    ''' <summary>
    ''' Accepts digits and control keys; every other character is suppressed and a message is shown
    ''' for it.
    ''' </summary>
    Public Sub Key_SoloNumeros(ByRef e As System.Windows.Forms.KeyPressEventArgs)
        ' Acepta dígitos del 0 al 9
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False

            ' Acepta la tecla de retroceso (BackSpace), de borrar (Delete)
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False

        Else
            e.Handled = True
            MsgBox("Solo se puede ingresar valores de tipo número", MsgBoxStyle.Exclamation, "Ingreso de Número")
        End If
    End Sub
    ''' <summary>
    ''' Only digits are refused, with a message; letters, spaces, punctuation and control keys pass.
    ''' </summary>
    Public Sub Key_SoloLetras(ByRef e As System.Windows.Forms.KeyPressEventArgs)
        ' Si el caracter presionado es un dígito del 0 al 9
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = True
            MsgBox("Solo se puede ingresar valores de tipo texto", MsgBoxStyle.Exclamation, "Ingreso de Texto")

            ' Si el caracter presionado es la tecla BackSpace (Borrar) o Delete (Suprimir)
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False

        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' FindString does a case-insensitive prefix search. With no match it returns -1, which clears
    ''' the selection.
    ''' </summary>
    Public Sub SeleccionarValorconTexto(ByRef Combo As ComboBox, ByVal Texto As String)
        Combo.SelectedIndex() = Combo.FindString(Texto)
    End Sub

    ''' <summary>
    ''' Returns the PictureBox image as bytes through ImageToByteArray, or Nothing when there is no
    ''' box or no image.
    ''' </summary>
    Public Function DameFoto(Optional ByRef picturebox As PictureBox = Nothing) As Byte()
        If IsNothing(picturebox) Then
            Return Nothing
        Else
            If Not IsNothing(picturebox.Image) Then
                Return ImageToByteArray(picturebox.Image)
            Else
                Return Nothing
            End If
        End If
    End Function

    Public Function sp_IncOperacion(ByVal VarTipo As String, ByVal VarId_Empresa As String, ByVal VarId_Sucursal As String) As Double
        On Error GoTo Err_sp_IncOperacion

        Dim sSql As String
        Dim cmmAux2 As SqlClient.SqlCommand

        cmmAux2 = New SqlClient.SqlCommand("sp_incoperacion", Glb_cnnServer)
        cmmAux2.CommandType = CommandType.StoredProcedure

        '@Tipo varchar(3),@Id_Empresa varchar(10),@Id_Sucursal varchar(10), @Folio int output
        cmmAux2.Parameters.Add("@Tipo", SqlDbType.Char)
        cmmAux2.Parameters.Item("@Tipo").Value = VarTipo
        cmmAux2.Parameters.Item("@Tipo").Direction = ParameterDirection.Input
        cmmAux2.Parameters.Add("@Id_Empresa", SqlDbType.Char)
        cmmAux2.Parameters.Item("@Id_Empresa").Value = VarId_Empresa
        cmmAux2.Parameters.Item("@Id_Empresa").Direction = ParameterDirection.Input
        cmmAux2.Parameters.Add("@Id_Sucursal", SqlDbType.Char)
        cmmAux2.Parameters.Item("@Id_Sucursal").Value = VarId_Sucursal
        cmmAux2.Parameters.Item("@Id_Sucursal").Direction = ParameterDirection.Input

        cmmAux2.Parameters.Add("@Folio", SqlDbType.Float)
        cmmAux2.Parameters.Item("@Folio").Direction = ParameterDirection.Output
        cmmAux2.ExecuteNonQuery()


        Return cmmAux2.Parameters("@Folio").Value

Err_sp_IncOperacion:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error ( sp_IncOperacion )")
        Exit Function
    End Function

    ''' <summary>
    ''' Runs SP_ReporteCFDI_33_X for one movement and returns the open reader, which the caller owns
    ''' and must close. Errors return Nothing after a message.
    ''' </summary>
    Public Function SP_ReporteCFDI_33_X(ByVal sMovimiento As String) As SqlClient.SqlDataReader
        On Error GoTo Err_SP_ReporteCFDI_33_X

        Dim cmmAux1 As SqlClient.SqlCommand
        cmmAux1 = New SqlClient.SqlCommand("SP_ReporteCFDI_33_X", Glb_cnnServer)
        cmmAux1.CommandType = CommandType.StoredProcedure


        Dim ReadesAux1 As SqlClient.SqlDataReader = Nothing

        cmmAux1.Parameters.Add("@movimiento", SqlDbType.NVarChar, 30)
        cmmAux1.Parameters("@movimiento").Value = sMovimiento
        cmmAux1.Parameters("@movimiento").Direction = ParameterDirection.Input


        ReadesAux1 = cmmAux1.ExecuteReader

        Return ReadesAux1

Err_SP_ReporteCFDI_33_X:
        ReadesAux1 = Nothing
        MsgBox("Error: " + Err.Description, MsgBoxStyle.Exclamation, "SP_ReporteCFDI_33_X")
        Return ReadesAux1

    End Function
    ''' <summary>
    ''' Strips company-form suffixes from the end of a name, testing them in the fixed order below
    ''' and ignoring case; each test sees the already shortened text, and the result is then
    ''' trimmed. For example, "ACME, S.A. DE C.V." passes the first five tests unchanged and loses
    ''' ", S.A. DE C.V." at the sixth, giving "ACME". "ACME SA DE CV" loses "SA DE CV", and the trim
    ''' removes the space.
    ''' </summary>
    Public Function RazonSocialV4(ByVal sNombre As String) As String

        Dim valor As String = RTrim(sNombre)

        If valor.EndsWith("S A DE C.V.", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - "S A DE C.V.".Length)
        End If

        If valor.EndsWith("S.A. DE CV", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - "S.A. DE CV".Length)
        End If

        If valor.EndsWith("SA DE CV", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - "SA DE CV".Length)
        End If

        If valor.EndsWith("SPR DE RL DE CV", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - "SPR DE RL DE CV".Length)
        End If

        If valor.EndsWith("S.A DE C.V.", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - "S.A DE C.V.".Length)
        End If

        If valor.EndsWith(", S.A. DE C.V.", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - ", S.A. DE C.V.".Length)
        End If

        If valor.EndsWith(", SPR DE RL DE CV", StringComparison.OrdinalIgnoreCase) Then
            valor = valor.Substring(0, valor.Length - ", SPR DE RL DE CV".Length)
        End If

        valor = valor.Trim()

        Return valor

    End Function

    ''' <summary>
    ''' Column "valor" is the one DeList_a_dt_Sel and AsignaValoresSeleccioados_a_DT write to.
    ''' </summary>
    Public Sub CrearDtTempString(ByVal dt As DataTable)

        dt.Columns.Add("valor", GetType(String))

    End Sub
    ''' <summary>
    ''' Column named "Valor". DataTable lookups ignore case when only one column matches, so
    ''' dr("valor") reaches it as well.
    ''' </summary>
    Public Sub CrearDtTempEnteros(ByVal dt As DataTable)
        dt.Columns.Add("Valor", GetType(Integer))
    End Sub
    ''' <summary>
    ''' Appends one row per selected item to dt's "valor" column and returns True if at least one
    ''' row was added. Every selected item must be a String. A non-zero nLen keeps only the first
    ''' nLen characters; "0012 NORTE" with nLen 4 stores "0012".
    ''' </summary>
    Public Function DeList_a_dt_Sel(dt As DataTable, lista As ListBox, Optional nLen As Integer = 0) As Boolean
        Dim bRes As Boolean = False

        Dim dr As DataRow
        For Each valor As String In lista.SelectedItems
            dr = dt.NewRow
            If nLen <> 0 Then
                dr("valor") = Mid(valor, 1, nLen)
            Else
                dr("valor") = valor
            End If

            dt.Rows.Add(dr)
            bRes = True
        Next

        Return bRes
    End Function

    ''' <summary>
    ''' Selects each item in turn; in a single-select list each call replaces the previous
    ''' selection.
    ''' </summary>
    Public Sub seleccionarTodo(lista As ListBox)

        For i As Integer = 0 To lista.Items.Count - 1
            lista.SetSelected(i, True)
        Next

    End Sub

    ''' <summary>
    ''' Same as DeList_a_dt_Sel, except that truncation happens only for a positive nLen.
    ''' </summary>
    Public Function AsignaValoresSeleccioados_a_DT(dt As DataTable, lista As ListBox, Optional nLen As Integer = 0) As Boolean
        Dim bRes As Boolean = False

        Dim dr As DataRow
        For Each valor As String In lista.SelectedItems
            dr = dt.NewRow

            If nLen > 0 Then
                dr("valor") = Mid(valor, 1, nLen)
            Else
                dr("valor") = valor
            End If

            dt.Rows.Add(dr)
            bRes = True
        Next

        Return bRes
    End Function

    ''' <summary>
    ''' Counts days from the 1st of the month through Dia inclusive, skipping only Sundays. A month
    ''' whose 1st is a Monday, with Dia 7, gives 6.
    ''' </summary>
    Public Function DiasHab(Año As Integer, Mes As Integer, Dia As Integer) As Integer
        Dim Contador As Integer = 0
        Dim i As Date = DateSerial(Año, Mes, 1)
        Dim ffin = DateSerial(Año, Mes, Dia)
        While i <= ffin
            If i.DayOfWeek <> DayOfWeek.Sunday Then Contador += 1
            i = i.AddDays(1)
        End While
        Return Contador
    End Function

    ''' <summary>
    ''' Returns the month's non-Sunday days. It also sets the global glb_iDiaHabil_Mes to how many
    ''' of those days fall before today: 0 for a future month, the full count for a past one.
    ''' </summary>
    Public Function DiasHab(Año As Integer, Mes As Integer) As Integer
        Dim Contador As Integer = 0
        Dim ffin = DateSerial(Año, Mes, 1)
        ' Day 0 of the next month rolls back to the last day of Mes, so fsig is the month's last
        ' date; Mes 2 in a leap year gives the 29th.
        Dim fsig = DateSerial(Año, Mes + 1, 0)

        If (fsig < Now) Then
            glb_iDiaHabil_Mes = 0
        Else
            glb_iDiaHabil_Mes = 0
        End If

        Dim i As Date = ffin
        While i <= fsig
            If i.DayOfWeek <> DayOfWeek.Sunday Then Contador += 1
            i = i.AddDays(1)
            ' A day counts toward the global only once the next midnight is not later than Now, so
            ' today itself is excluded.
            If (i <= Now) Then
                glb_iDiaHabil_Mes = Contador
            End If
        End While
        Return Contador
    End Function
    ''' <summary>
    ''' Places hijo at the centre of padre in padre's coordinates. The halves are Doubles rounded to
    ''' Integer: widths 300 and 101 give 150 - 50.5 = 99.5, which rounds to 100.
    ''' </summary>
    Public Sub centraX(padre As Control, hijo As Control)
        Dim x As Integer = 0
        Dim y As Integer = 0
        x = padre.Width / 2 - hijo.Width / 2
        y = padre.Height / 2 - hijo.Height / 2
        hijo.Location = New System.Drawing.Point(x, y)
    End Sub

    ''' <summary>
    ''' Sets the four buttons from the first row of Glb_dtAccesos_Perfil whose Forma equals nombre.
    ''' A flag of "1" enables a button; anything else disables it. Buttons passed as Nothing are
    ''' skipped by the helpers. If no row matches, the buttons keep their state. Returns no value.
    ''' </summary>
    Public Function EvaluarAcciones(nombre As String, cmdNuevo As Button, cmdModificar As Button, cmdConsultar As Button, cmdEliminar As Button)

        For Each dtRowPerfisAccesos As DataRow In Glb_dtAccesos_Perfil.Rows
            If dtRowPerfisAccesos("Forma") = nombre Then
                If dtRowPerfisAccesos("InsertarDatos") <> "1" Then
                    DesActivaAccion(cmdNuevo)
                ElseIf dtRowPerfisAccesos("InsertarDatos") = "1" Then
                    ActivaAccion(cmdNuevo)
                End If

                If dtRowPerfisAccesos("ActualizarDatos") <> "1" Then
                    DesActivaAccion(cmdModificar)
                ElseIf dtRowPerfisAccesos("ActualizarDatos") = "1" Then
                    ActivaAccion(cmdModificar)
                End If

                If dtRowPerfisAccesos("EliminarDatos") <> "1" Then
                    DesActivaAccion(cmdEliminar)
                ElseIf dtRowPerfisAccesos("EliminarDatos") = "1" Then
                    ActivaAccion(cmdEliminar)
                End If

                If dtRowPerfisAccesos("LeerDatos") <> "1" Then
                    DesActivaAccion(cmdConsultar)
                ElseIf dtRowPerfisAccesos("LeerDatos") = "1" Then
                    ActivaAccion(cmdConsultar)
                End If
                Exit For

            End If
        Next

    End Function

    Private Function ActivaAccion(btn As Button)
        If (Not IsNothing(btn)) Then
            btn.Enabled = True

        End If
    End Function

    Private Function DesActivaAccion(btn As Button)
        If (Not IsNothing(btn)) Then
            btn.Enabled = False
        End If
    End Function
    ''' <summary>
    ''' Scales by 10^decimals and uses Math.Round, whose default sends exact halves to the even
    ''' neighbour: 0.125 with decimals 2 becomes 12.5, rounds to 12, and returns 0.12. The branch
    ''' below floors instead only when the rounded value is even, is within 0.5 of the scaled value,
    ''' and the scaled value times 10 is a whole number ending in 5.
    ''' </summary>
    Public Function RoundToEven(value As Double, decimals As Integer) As Double
        Dim scale = 10 ^ decimals
        Dim rounded = Math.Round(value * scale)
        Dim remainder = Math.Abs(rounded - (value * scale))
        Dim test = (Math.Floor(value * scale * 10) Mod 10)

        If (remainder < 0.5 AndAlso rounded Mod 2 = 0 AndAlso test = 5 AndAlso Math.Floor(value * scale * 10) = value * scale * 10) Then


            'Round down to make even.
            rounded = Math.Floor(value * scale)

        End If

        Return rounded / scale

    End Function

    ''' <summary>
    ''' Formats the six fields as KEY:value pairs, semicolon-separated and unquoted, inside literal
    ''' braces (the doubled braces in the format string). Returns the UTF-8 bytes as Base64, which
    ''' decodes straight back to that text. Any error returns empty text.
    ''' </summary>
    Public Function GenerarToken(usuario As String, tipoSolicitud As String, categoria As String, idEmpresa As String, idAutorizacion As String, respuesta As String) As String
        On Error GoTo Err_GenerarToken

        Dim jsonFormato = "{{USUARIO:{0};TIPO_SOLICITUD:{1};CATEGORY:{2};ID_EMPRESA:{3};ID_AUTORIZACION:{4};RESPUESTA:{5}}}"
        Dim sJson As String = ""

        sJson = String.Format(jsonFormato, usuario, tipoSolicitud, categoria, idEmpresa, idAutorizacion, respuesta)


        Dim token = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(sJson))

        Return token
Err_GenerarToken:
        Return ""
    End Function

End Module
