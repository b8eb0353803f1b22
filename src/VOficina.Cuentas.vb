' Expands an account template into a finished accounting account key by replacing placeholder
' tokens that start with "@" with values from the arguments or from lookups in the server
' database. pub_TraerCuenta takes one token per pass, working from the leftmost "@". It writes the
' text back into its own result and scans again, until no "@" remains. Lookups use parameterized
' SqlCommand objects on the shared connection Conexiones.Glb_cnnServer. Each reader is closed
' before the next command runs. A failed lookup either inserts the marker "*** NO EXISTE ***" or
' drops the token, depending on the token.
#Region "Imports"
Imports System.Math
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Text.StringBuilder
Imports Control_de_Ordenes_de_Producción.FechaYHora

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource.MetaReportClass
#End Region
Partial Module VOficina

#Region "Módulo de Afectación Contable"

    Function pub_TraerCuenta(ByVal Cuentaaux As String, ByVal Campo As String,
                             ByVal Id_Empresa As String, ByVal Tipo As String,
                             ByVal Clave As String, ByVal CveSucursal As String,
                             ByVal Vta As String, Optional sucursal As String = "",
                             Optional PVenta As String = "", Optional Ejercicio As String = "",
                             Optional Mes As String = "", Optional Tipo_Costo As String = ""
                             ) As String
        Dim Xs_SQL As String
        ' Holds 1-based character positions from InStr, first of "@" in the whole text and later
        ' of "." inside the token text; 0 means not found.
        Dim Xi_Apuntador As Double
        Dim Xi_Apuntador2 As Integer
        ' Built up for the current pass as the text before the token, plus the resolved value,
        ' plus the remainder after the token; some tokens overwrite it entirely instead.
        Dim Xs_ClaveCuenta As String
        ' The text that follows the token. It is appended after the resolved value and may hold
        ' further tokens for later passes.
        Dim Xs_Longitud As String
        Dim Xs_Detalle As String
        ' Nothing in the loop sets this flag, so the While loop is left only through Exit Function
        ' once no "@" is left.
        Dim Xb_ExisteCuenta As Boolean

        ' The result doubles as the working buffer, so each pass reads the output of the previous
        ' one.
        pub_TraerCuenta = Cuentaaux

        Xb_ExisteCuenta = False

        While Xb_ExisteCuenta = False
            ' InStr is 1-based and returns 0 when "@" is absent. CompareMethod.Text makes the
            ' search case-insensitive.
            Xi_Apuntador = InStr(1, pub_TraerCuenta, "@", CompareMethod.Text)

            ' Comparing a numeric with Nothing compares it with 0, so this branch runs only when
            ' an "@" was found.
            If Xi_Apuntador <> Nothing Then
                ' Example: for "1105@ce.@cs" the "@" is at position 5, so the prefix is "1105" and
                ' the token text is "@ce.@cs".
                Xs_ClaveCuenta = Mid(pub_TraerCuenta, 1, Xi_Apuntador - 1)
                Xs_Detalle = Mid(pub_TraerCuenta, Xi_Apuntador, Len(pub_TraerCuenta))
                Xs_Longitud = ""
                ' A "/" is looked for before a ".". If a "/" appears anywhere later in the text,
                ' everything up to it is treated as the token, even if it contains dots.
                Xi_Apuntador2 = InStr(1, Xs_Detalle, "/", CompareMethod.Text)

                If Xi_Apuntador2 > 0 Then
                    ' The "/" itself is discarded. "@prov/001" gives the token "@prov" and the
                    ' remainder "001", so the value and "001" end up joined with no separator.
                    Xs_Longitud = Mid(Xs_Detalle, Xi_Apuntador2 + 1, Len(Xs_Detalle))
                    Xs_Detalle = Mid(Xs_Detalle, 1, Xi_Apuntador2 - 1)
                Else
                    ' Without a "/", the first "." ends the token. Unlike the slash, the dot stays
                    ' in the remainder, so "@ce.@cs" yields the token "@ce" and the remainder
                    ' ".@cs".
                    Xi_Apuntador = InStr(1, Xs_Detalle, ".", CompareMethod.Text)
                    Xs_Longitud = ""

                    If Xi_Apuntador <> Nothing Then
                        ' The length argument is taken from the whole template, which is always
                        ' long enough; Mid simply stops at the end of the token text.
                        Xs_Longitud = Mid(Xs_Detalle, Xi_Apuntador, Len(pub_TraerCuenta))
                        Xs_Detalle = Mid(Xs_Detalle, 1, Xi_Apuntador - 1)
                    End If
                End If

                ' Trimming and lowercasing make token matching case-insensitive. No Case Else
                ' exists, so an unrecognised token leaves only the prefix, and the token and
                ' everything after it are dropped.
                Select Case Trim(LCase(Xs_Detalle))
                    Case "@cta1prov"
                        Xs_SQL = "Select CtaCtb1 From Proveedores"
                        Xs_SQL = Xs_SQL + " Where Proveedor = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' Val then CStr turns the argument into a plain number: "007" becomes
                            ' "7", and text that does not start with digits becomes "0".
                            .Parameters.AddWithValue("@Campo", CStr(Val(Campo)))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    ' The marker replaces the whole key, not just the token. It
                                    ' contains no "@", so the next pass ends the function with
                                    ' this marker as the result.
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()
                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb1") & "") + Xs_Longitud
                                .Close()
                            End With
                        End With
                    Case "@cta2prov"
                        Xs_SQL = "Select CtaCtb2 From Proveedores   "
                        Xs_SQL = Xs_SQL + " Where proveedor = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' Unlike @cta1prov, the provider key is only trimmed here, so leading
                            ' zeros are kept in the parameter.
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()
                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb2") & "") + Xs_Longitud
                                .Close()
                            End With
                        End With
                    ' Plain substitution tokens like this one insert an argument directly with no
                    ' database access.
                    Case "@prov"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    ' All five bank tokens read the same row. The digit that picks the column is
                    ' read afterwards from the token text.
                    Case "@ctabanco1", "@ctabanco2", "@ctabanco3",
                         "@ctabanco4", "@ctabanco5"
                        Xs_SQL = "Select AuxContable, AuxContable2, AuxContable3, AuxContable4, AuxContable5 From CtaBancos "
                        Xs_SQL = Xs_SQL + " WHERE id_cuenta = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Campo", CStr(Val(Campo)))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                Else
                                    .Read()
                                    ' The digit sits at position 10 of "@ctabanco1"…"@ctabanco5".
                                    ' Any other character there matches no case and leaves only
                                    ' the prefix.
                                    Select Case Mid(Trim(LCase(Xs_Detalle)), 10, 1)
                                        Case "1"
                                            Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable") & "") + Xs_Longitud
                                        Case "2"
                                            Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable2") & "") + Xs_Longitud
                                        Case "3"
                                            Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable3") & "") + Xs_Longitud
                                        Case "4"
                                            Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable4") & "") + Xs_Longitud
                                        Case "5"
                                            Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable5") & "") + Xs_Longitud
                                    End Select

                                    .Close()
                                End If
                            End With
                        End With
                    ' These tokens query the same CtaBancos columns as the @ctabanco group but use
                    ' the shorter token form.
                    Case "@ctarec1", "@ctarec2", "@ctarec3", "@ctarec4", "@ctarec5"
                        Xs_SQL = "Select AuxContable, AuxContable2, AuxContable3, AuxContable4, AuxContable5 From CtaBancos "
                        Xs_SQL = Xs_SQL + " Where Id_Cuenta = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Campo", CStr(Val(Campo)))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                ' In "@ctarec1" the digit is the 8th character.
                                Select Case Mid(Trim(LCase(Xs_Detalle)), 8, 1)
                                    Case "1"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable") & "") + Xs_Longitud
                                    Case "2"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable2") & "") + Xs_Longitud
                                    Case "3"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable3") & "") + Xs_Longitud
                                    Case "4"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable4") & "") + Xs_Longitud
                                    Case "5"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("auxcontable5") & "") + Xs_Longitud
                                End Select

                                .Close()
                            End With
                        End With
                    Case "@ctaacr1"
                        Xs_SQL = "Select CtaCtb1 From Acreedores "
                        Xs_SQL = Xs_SQL + " Where Id_Acreedor = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' The creditor key is only trimmed, not converted with Val.
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    .Close()
                                    Exit Select
                                End If

                                .Read()

                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb1") & "") + Xs_Longitud
                                .Close()

                            End With
                        End With
                    Case "@ctaacr2"
                        Xs_SQL = "SELECT ctactb2 FROM acreedores "
                        Xs_SQL = Xs_SQL + " WHERE acreedor = @Campo "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' Campo is passed untrimmed; & "" only turns Nothing into an empty
                            ' string.
                            .Parameters.AddWithValue("@Campo", Campo & "")

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb2") & "") + Xs_Longitud
                                .Close()
                            End With
                        End With
                    ' The external bank row is matched on both Campo and Clave. The digit at
                    ' position 8 of "@ctaext1"…"@ctaext3" picks CtaCtb1 to CtaCtb3.
                    Case "@ctaext1", "@ctaext2", "@ctaext3"
                        Xs_SQL = "Select CtaCtb1, CtaCtb2, CtaCtb3 From CtaBancos_Externos  "
                        Xs_SQL = Xs_SQL + " Where id_externo    = @Campo     "
                        Xs_SQL = Xs_SQL + " And   tipo          = @Clave     "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Campo", Trim(Campo))
                            .Parameters.AddWithValue("@Clave", Trim(Clave))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                Select Case Mid(Trim(LCase(Xs_Detalle)), 8, 1)
                                    Case "1"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb1") & "") + Xs_Longitud
                                    Case "2"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb2") & "") + Xs_Longitud
                                    Case "3"
                                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb3") & "") + Xs_Longitud
                                End Select

                                .Close()
                            End With
                        End With
                    Case "@ctacli1"
                        Xs_SQL = "Select CtaCtb1 From Clientes                  "
                        Xs_SQL = Xs_SQL + " Where Id_Cliente  = @Campo "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' Campo is passed untrimmed here as well.
                            .Parameters.AddWithValue("@Campo", Campo & "")

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("ctactb1") & "") + Xs_Longitud
                                .Close()
                            End With
                        End With
                    Case "@ctacli2"
                        Xs_SQL = "Select ctactb2 FROM clientes  "
                        Xs_SQL = Xs_SQL + " WHERE id_cliente  = @Campo "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Campo", Campo & "")

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                ' This client account is appended without Trim, so any padding
                                ' stored in ctactb2 is kept in the key.
                                Xs_ClaveCuenta = Xs_ClaveCuenta & .Item("ctactb2") & "" & Xs_Longitud
                                .Close()
                            End With
                        End With

                    Case "@ce"
                        ' Inserts the trimmed value that Conexiones.PubTraerClaveEmpresa returns
                        ' for Id_Empresa.
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Conexiones.PubTraerClaveEmpresa(Id_Empresa)) + Xs_Longitud
                    Case "@cs"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(CveSucursal) + Xs_Longitud
                    Case "@zona"
                        ' The zone value comes from the Clave argument, not from Campo.
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Clave) + Xs_Longitud

                    Case "@eje"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Ejercicio) + Xs_Longitud
                    Case "@mes"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Mes) + Xs_Longitud

                    Case "@kiosko"
                        ' @kiosko and @pventa are interchangeable; both insert PVenta.
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(PVenta) + Xs_Longitud
                    Case "@pventa"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(PVenta) + Xs_Longitud

                    ' Looks up the branch's Plaza by company and branch key and inserts only its
                    ' first two characters.
                    Case "@cp"
                        Xs_SQL = " Select Plaza From Sucursales"
                        Xs_SQL = Xs_SQL + " Where Id_empresa    = @Id_Empresa"
                        Xs_SQL = Xs_SQL + " And Clave           = @CveSucursal"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                            .Parameters.AddWithValue("@CveSucursal", Trim(CveSucursal))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    ' A missing branch does not produce the marker. The token is
                                    ' removed and the prefix and remainder are kept.
                                    Xs_ClaveCuenta = Xs_ClaveCuenta + Xs_Longitud
                                    Exit Select
                                End If

                                .Read()
                                Xs_ClaveCuenta = Xs_ClaveCuenta + Mid(.Item("plaza") & "", 1, 2) + Xs_Longitud
                                .Close()
                            End With
                        End With

                    Case "@super"
                        ' Several tokens, including this one and @division, @depto, @familia and
                        ' @articulo, all insert the same trimmed Campo value.
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    Case "@vta"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Vta) + Xs_Longitud

                    Case "@cta1art"
                        ' Reads the first article account; no row gives the marker.
                        Xs_SQL = "Select CuentaCtb1 From Articulos  "
                        Xs_SQL = Xs_SQL + " Where Articulo = @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("cuentactb1") & "") + Xs_Longitud
                                .Close()
                            End With
                        End With

                    Case "@division"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    Case "@depto"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    Case "@familia"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    Case "@articulo"
                        Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(Campo) + Xs_Longitud

                    ' Characters 5–7 of the token ("cco", "uni", "flu") pick the cost-centre type,
                    ' and character 8 picks the account column.
                    Case "@ctacco1", "@ctacco2", "@ctacco3", "@ctauni1", "@ctauni2", "@ctauni3", "@ctaflu1", "@ctaflu2", "@ctaflu3"
                        Xs_SQL = "Select Cuenta1, Cuenta2, Cuenta3  "
                        Xs_SQL = Xs_SQL + " From CentrosCosto       "
                        ' When Tipo_Costo is non-empty, the token type is ignored and both
                        ' REPOSICION and UNIDADES rows qualify. After Order By, REPOSICION sorts
                        ' first, so its row is the one read.
                        If Tipo_Costo <> "" Then
                            Xs_SQL = Xs_SQL + " Where (Tipo_costo = 'REPOSICION' OR tipo_costo = 'UNIDADES') "
                        Else
                            ' Example: "@ctaflu2" gives "flu", so only FLUJO rows are used. Any
                            ' "@ctacco" token falls to GASTOS.
                            If Mid(Trim(LCase(Xs_Detalle)), 5, 3) = "flu" Then
                                Xs_SQL = Xs_SQL + " Where tipo_costo = 'FLUJO' "
                            ElseIf Mid(Trim(LCase(Xs_Detalle)), 5, 3) = "uni" Then
                                Xs_SQL = Xs_SQL + " Where tipo_costo = 'UNIDADES' "
                            Else
                                Xs_SQL = Xs_SQL + " Where tipo_costo = 'GASTOS' "
                            End If
                        End If
                        Xs_SQL = Xs_SQL + " And id_empresa = @Id_Empresa "
                        Xs_SQL = Xs_SQL + " And id_ccosto  = @Campo "
                        Xs_SQL = Xs_SQL + " Order By Tipo_Costo "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()

                                ' "3" selects Cuenta3, "2" selects Cuenta2, and every other
                                ' character, including "1", selects Cuenta1.
                                If Mid(Trim(LCase(Xs_Detalle)), 8, 1) = "3" Then
                                    Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("cuenta3") & "") + Xs_Longitud
                                ElseIf Mid(Trim(LCase(Xs_Detalle)), 8, 1) = "2" Then
                                    Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("cuenta2") & "") + Xs_Longitud
                                Else
                                    Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("cuenta1") & "") + Xs_Longitud
                                End If

                                .Close()
                            End With
                        End With

                    ' The ALMACEN cost-centre tokens replace the entire key with the stored
                    ' account. The prefix and any remainder, including later tokens, are
                    ' discarded.
                    Case "@ccostocta1"
                        Xs_SQL = "Select Cuenta1 From CentrosCosto           "
                        Xs_SQL = Xs_SQL + " Where Tipo_costo = 'ALMACEN'    "
                        Xs_SQL = Xs_SQL + " And Id_empresa = @Id_Empresa "
                        Xs_SQL = Xs_SQL + " And Id_ccosto  = @Campo      "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()
                                ' Not trimmed, so stored padding is kept; only the @ccostocta1gth
                                ' variant trims.
                                Xs_ClaveCuenta = (.Item("cuenta1") & "")
                                .Close()
                            End With
                        End With

                    Case "@ccostocta2"
                        Xs_SQL = "Select Cuenta2 From CentrosCosto                  "
                        Xs_SQL = Xs_SQL + " Where Tipo_costo = 'ALMACEN'            "
                        Xs_SQL = Xs_SQL + " And Id_empresa = @Id_Empresa   "
                        Xs_SQL = Xs_SQL + " And Id_ccosto  = @Campo  "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            ' Id_Empresa is passed untrimmed here, whereas the sibling cases trim
                            ' it.
                            .Parameters.AddWithValue("@Id_Empresa", Id_Empresa & "")
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()
                                Xs_ClaveCuenta = (.Item("cuenta2") & "")
                                .Close()
                            End With
                        End With

                    Case "@ccostocta3"
                        Xs_SQL = "Select Cuenta3 From CentrosCosto          "
                        Xs_SQL = Xs_SQL + " Where tipo_costo = 'ALMACEN'    "
                        Xs_SQL = Xs_SQL + " And id_empresa = @Id_Empresa "
                        Xs_SQL = Xs_SQL + " And id_ccosto  = @Campo      "

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                    Exit Select
                                End If

                                .Read()
                                Xs_ClaveCuenta = (.Item("cuenta3") & "")
                                .Close()
                            End With
                        End With

                    ' This is a two-step lookup in AfContable. It first searches for an entry
                    ' keyed by Tipo and Clave and, if none exists, falls back to a general entry
                    ' keyed by Tipo and Campo with an empty clave.
                    Case "@ctafamilia", "@ctadepto", "@ctadivision"
                        Xs_SQL = "Select Cuenta From AfContable "
                        Xs_SQL = Xs_SQL + " Where Id_empresa = @Id_Empresa"
                        Xs_SQL = Xs_SQL + " And AfContable   = @Tipo"
                        Xs_SQL = Xs_SQL + " And Tipo         = @Clave"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Id_Empresa & "")
                            ' The first query passes Tipo and Id_Empresa untrimmed. The fallback
                            ' query below trims them.
                            .Parameters.AddWithValue("@Tipo", Tipo & "")
                            .Parameters.AddWithValue("@Clave", Trim(Clave))

                            Dim Xb_Existe As Boolean

                            ' Xb_Existe records whether the first query found a row. The reader is
                            ' closed in both branches before the fallback command runs on the same
                            ' connection.
                            With .ExecuteReader
                                Xb_Existe = True

                                If Not .HasRows Then
                                    .Close()
                                    Xb_Existe = False
                                Else
                                    Xb_Existe = True
                                    .Read()

                                    ' A match from the first query is appended with the prefix and
                                    ' remainder kept.
                                    Xs_ClaveCuenta = Xs_ClaveCuenta + Trim(.Item("cuenta") & "") + Xs_Longitud
                                    .Close()
                                End If
                            End With

                            ' The fallback command is created inside the outer With block, so
                            ' within this block each leading dot refers to the inner command and
                            ' reader.
                            If Xb_Existe = False Then
                                Xs_SQL = " Select Cuenta From AfContable    "
                                Xs_SQL = Xs_SQL + " Where id_empresa = @Id_Empresa   "
                                Xs_SQL = Xs_SQL + " And afcontable   = @Tipo         "
                                Xs_SQL = Xs_SQL + " And tipo         = @Campo        "
                                Xs_SQL = Xs_SQL + " And clave        = ''"

                                With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                                    .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                                    .Parameters.AddWithValue("@Tipo", Trim(Tipo))
                                    .Parameters.AddWithValue("@Campo", Trim(Campo))

                                    With .ExecuteReader
                                        Xb_Existe = True

                                        If Not .HasRows Then
                                            .Close()
                                            Xb_Existe = False
                                            ' If both queries find nothing, the key is left as the
                                            ' bare prefix, and the token and remainder are dropped
                                            ' with no marker.
                                            Exit Select
                                        End If

                                        .Read()

                                        ' A fallback match replaces the entire key with the stored
                                        ' account, discarding the prefix and remainder.
                                        Xs_ClaveCuenta = .Item("cuenta")
                                        .Close()
                                    End With
                                End With
                            Else
                                ' A first-query match has already been written, so the fallback is
                                ' skipped.
                                Exit Select
                            End If
                        End With

                    Case "@ctaarticulo"
                        Xs_SQL = " Select   CuentaCtb1, CuentaCtb2, CuentaCtb3,   "
                        Xs_SQL = Xs_SQL + " CuentaCtb4, CuentaCtb5, CuentaCtb6,   "
                        Xs_SQL = Xs_SQL + " CuentaCtb7, CuentaCtb8, "
                        Xs_SQL = Xs_SQL + " CuentaCtb9, CuentaCtb10 "
                        Xs_SQL = Xs_SQL + " From  Articulos         "
                        ' The article is matched by Clave. Campo is not a key here but the
                        ' selector "@cta1"…"@cta10" for one of ten account columns.
                        Xs_SQL = Xs_SQL + " Where Articulo = @Clave"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Clave", Clave & "")

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    ' An unknown article gives no marker; the key becomes the bare
                                    ' prefix.
                                    Exit Select
                                End If
                                .Read()

                                ' The chosen column value replaces the entire key. A Campo outside
                                ' "@cta1"…"@cta10" makes the key the trimmed Campo itself.
                                Select Case LCase(Trim(Campo))
                                    Case "@cta1"
                                        Xs_ClaveCuenta = .Item("cuentactb1")
                                    Case "@cta2"
                                        Xs_ClaveCuenta = .Item("cuentactb2")
                                    Case "@cta3"
                                        Xs_ClaveCuenta = .Item("cuentactb3")
                                    Case "@cta4"
                                        Xs_ClaveCuenta = .Item("cuentactb4")
                                    Case "@cta5"
                                        Xs_ClaveCuenta = .Item("cuentactb5")
                                    Case "@cta6"
                                        Xs_ClaveCuenta = .Item("cuentactb6")
                                    Case "@cta7"
                                        Xs_ClaveCuenta = .Item("cuentactb7")
                                    Case "@cta8"
                                        Xs_ClaveCuenta = .Item("cuentactb8")
                                    Case "@cta9"
                                        Xs_ClaveCuenta = .Item("cuentactb9")
                                    Case "@cta10"
                                        Xs_ClaveCuenta = .Item("cuentactb10")

                                    Case Else
                                        Xs_ClaveCuenta = Trim(Campo)
                                End Select

                                .Close()
                            End With
                        End With

                    ' Same lookup as @ccostocta1, but the stored account is trimmed and a missing
                    ' row gives the marker.
                    Case "@ccostocta1gth"
                        Xs_SQL = "Select Cuenta1 From CentrosCosto              "
                        Xs_SQL = Xs_SQL + " Where Tipo_costo    = 'ALMACEN'     "
                        Xs_SQL = Xs_SQL + " And Id_empresa      = @Id_Empresa"
                        Xs_SQL = Xs_SQL + " And Id_ccosto =     @Campo"

                        With New SqlCommand(Xs_SQL, Conexiones.Glb_cnnServer)
                            .Parameters.AddWithValue("@Id_Empresa", Trim(Id_Empresa))
                            .Parameters.AddWithValue("@Campo", Trim(Campo))

                            With .ExecuteReader
                                If Not .HasRows Then
                                    .Close()
                                    Xs_ClaveCuenta = "*** NO EXISTE ***"
                                Else
                                    .Read()

                                    Xs_ClaveCuenta = Trim(.Item("Cuenta1") & "")
                                    .Close()
                                End If
                            End With
                        End With
                End Select

                ' The new text is written back and scanned again from the start. An "@" inside an
                ' inserted or looked-up value is therefore treated as a token on the next pass.
                pub_TraerCuenta = Xs_ClaveCuenta
            Else
                ' Reached once no "@" remains, returning the text built by the last pass, or the
                ' template unchanged if it had no tokens.
                Exit Function
            End If

        End While

    End Function
#End Region

End Module
