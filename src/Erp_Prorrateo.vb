' Calls the stored procedures that prorate an order, validate a payroll against an order, list
' payrolls, compute a monthly run, generate a poliza from a run, cancel a run, and propose and
' publish schemes. Each wrapper builds a SqlCommand on the shared Glb_cnnServer connection and
' passes the company and user from globals. Most wrappers read the @iError and @msg outputs and
' show a message box. A run flows from NOM_SP_ProrrateoCalculaMes as Id_Corrida into
' NOM_SP_ProrrateoGeneraPoliza or NOM_SP_ProrrateoCancelaCorrida. NuevaTablaEsquemaDet builds the
' Detalle table that NOM_SP_ProrrateoPublicarEsquema sends.
Imports System.Data.SqlClient
Module Erp_Prorrateo

#Region "Prorrateo de recibos de nomina"

    Public Function NOM_SP_ProrrateoOC(ByVal Pedido As String, ByRef Renglones As Integer) As Boolean
        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoOC", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 300
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Sql.Parameters.AddWithValue("@Pedido", Trim(Pedido))
            Sql.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
            Sql.Parameters.Add("@Renglones", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()
            ' @Renglones is read only after @iError is confirmed zero.
            If CInt(Sql.Parameters("@iError").Value) <> 0 Then
                MsgBox(Sql.Parameters("@msg").Value, vbExclamation, "Prorratear la orden")
                Return False
            End If

            Renglones = CInt(Sql.Parameters("@Renglones").Value)
            MsgBox(Sql.Parameters("@msg").Value, vbInformation, "Orden prorrateada")

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoOC )")
            Return False
        End Try
    End Function

    Public Function NOM_SP_ProrrateoValidaNominaOC(ByVal Nomina_Id As Integer, ByVal Pedido As String, ByRef Mensaje As String) As Integer
        Mensaje = ""
        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoValidaNominaOC", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 120
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Sql.Parameters.AddWithValue("@Nomina_Id", Nomina_Id)
            Sql.Parameters.AddWithValue("@Pedido", Trim(Pedido))
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()

            ' Concatenating with "" turns a DBNull @msg into an empty string instead of failing.
            Mensaje = "" & Sql.Parameters("@msg").Value
            Return CInt(Sql.Parameters("@iError").Value)
        Catch ex As Exception
            Mensaje = "No se pudo validar la nomina: " & ex.Message
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Returns the table even when the call fails, so callers get an empty or partly filled table
    ''' rather than Nothing. MesesAtras defaults to 12.
    ''' </summary>
    Public Function NOM_SP_ListaNominasMicrosip(ByVal SoloPendientes As Boolean, Optional MesesAtras As Integer = 12) As DataTable
        Dim Tabla As New DataTable("Nominas")

        Try
            Dim Sql = New SqlCommand("NOM_SP_ListaNominasMicrosip", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 120
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            ' IIf yields a boxed Integer, so the flag goes to the procedure as 1 or 0.
            Sql.Parameters.AddWithValue("@SoloPendientes", IIf(SoloPendientes, 1, 0))
            Sql.Parameters.AddWithValue("@MesesAtras", MesesAtras)

            Dim Adapter = New SqlDataAdapter(Sql)
            Adapter.Fill(Tabla)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ListaNominasMicrosip )")
        End Try

        Return Tabla
    End Function

#End Region

#Region "Esquemas de prorrateo"

    ''' <summary>
    ''' Id_Corrida is reset to 0, so any failure leaves 0 for the caller. The 600-second timeout
    ''' suits a month-wide computation.
    ''' </summary>
    Public Function NOM_SP_ProrrateoCalculaMes(ByVal Periodo As String, ByRef Id_Corrida As Integer) As Boolean
        Id_Corrida = 0

        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoCalculaMes", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 600
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Sql.Parameters.AddWithValue("@Periodo", Trim(Periodo))
            Sql.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
            Sql.Parameters.Add("@Id_Corrida", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()
            If CInt(Sql.Parameters("@iError").Value) <> 0 Then
                MsgBox(Sql.Parameters("@msg").Value, vbExclamation, "Calcular prorrateo")
                Return False
            End If

            ' This run id is the input expected by NOM_SP_ProrrateoGeneraPoliza and
            ' NOM_SP_ProrrateoCancelaCorrida.
            Id_Corrida = CInt(Sql.Parameters("@Id_Corrida").Value)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoCalculaMes )")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Poliza is reset to "", so a failed call never leaves a stale value. The output holds up to
    ''' 25 characters.
    ''' </summary>
    Public Function NOM_SP_ProrrateoGeneraPoliza(ByVal Id_Corrida As Integer, ByVal Serie As String, ByRef Poliza As String) As Boolean
        Poliza = ""

        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoGeneraPoliza", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 600
            Sql.Parameters.AddWithValue("@Id_Corrida", Id_Corrida)
            Sql.Parameters.AddWithValue("@Serie", Trim(Serie))
            Sql.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
            Sql.Parameters.Add("@Poliza", SqlDbType.NVarChar, 25).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()
            If CInt(Sql.Parameters("@iError").Value) <> 0 Then
                MsgBox(Sql.Parameters("@msg").Value, vbExclamation, "Generar poliza")
                Return False
            End If

            ' "" & guards against a DBNull poliza number.
            Poliza = "" & Sql.Parameters("@Poliza").Value
            MsgBox(Sql.Parameters("@msg").Value, vbInformation, "Poliza generada")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoGeneraPoliza )")
            Return False
        End Try
    End Function

    'Cancelar una corrida de mes.
    Public Function NOM_SP_ProrrateoCancelaCorrida(ByVal Id_Corrida As Integer, ByVal Motivo As String) As Boolean
        ' Unlike the other wrappers, this one shows the procedure's message on both success and
        ' failure.
        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoCancelaCorrida", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 120
            Sql.Parameters.AddWithValue("@Id_Corrida", Id_Corrida)
            Sql.Parameters.AddWithValue("@Motivo", Trim(Motivo))
            Sql.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()
            ' The icon is exclamation for a nonzero @iError and information otherwise. vbOKOnly is
            ' zero, so adding it leaves the style unchanged.
            MsgBox(Sql.Parameters("@msg").Value, IIf(CInt(Sql.Parameters("@iError").Value) <> 0, vbExclamation, vbInformation) + vbOKOnly, "Cancelar corrida")
            Return (CInt(Sql.Parameters("@iError").Value) = 0)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoCancelaCorrida )")
            Return False
        End Try
    End Function

    'Devuelve una propuesta de esquema para un mes.
    Public Function NOM_SP_ProrrateoProponerEsquema(ByVal Mes As Date, ByVal Fuente As String, ByVal TodasLasEmpresas As Boolean, ByRef Mensaje As String) As DataTable
        ' Mensaje starts empty and is filled from @msg or from the exception text.
        Dim Tabla As New DataTable("Propuesta")
        Mensaje = ""

        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoProponerEsquema", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 600
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Sql.Parameters.AddWithValue("@Mes", Mes)
            Sql.Parameters.AddWithValue("@Fuente", Trim(Fuente))
            Sql.Parameters.AddWithValue("@TodasLasEmpresas", IIf(TodasLasEmpresas, 1, 0))
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output

            Dim Adapter = New SqlDataAdapter(Sql)
            ' Output parameters are read only after Fill, because they are available once the
            ' procedure's result set has been consumed.
            Adapter.Fill(Tabla)

            Mensaje = "" & Sql.Parameters("@msg").Value
            If CInt(Sql.Parameters("@iError").Value) <> 0 Then
                MsgBox(Mensaje, vbExclamation, "Proponer esquema")
                ' On a procedure error the rows are cleared but the columns are kept, so callers
                ' get an empty table with its schema instead of a partial proposal.
                Tabla.Rows.Clear()
            End If

        Catch ex As Exception
            Mensaje = ex.Message
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoProponerEsquema )")
        End Try

        Return Tabla
    End Function

    'Publicar un esquema nuevo.
    Public Function NOM_SP_ProrrateoPublicarEsquema(ByVal Clave As String, ByVal Nombre As String, ByVal Fuente As String, ByVal MesReferencia As Object, ByVal Motivo As String, ByVal Detalle As DataTable, ByRef Id_Esquema As Integer) As Boolean
        ' Id_Esquema stays 0 unless publishing succeeds.
        Id_Esquema = 0

        Try
            Dim Sql = New SqlCommand("NOM_SP_ProrrateoPublicarEsquema", Glb_cnnServer)
            Sql.CommandType = CommandType.StoredProcedure
            Sql.CommandTimeout = 120
            Sql.Parameters.AddWithValue("@Id_Empresa", Trim(Glb_Id_Empresa))
            Sql.Parameters.AddWithValue("@Clave", Trim(Clave))
            Sql.Parameters.AddWithValue("@Nombre", Trim(Nombre))
            Sql.Parameters.AddWithValue("@Fuente", Trim(Fuente))
            ' MesReferencia is an Object so that Nothing can be sent as DBNull; any other value is
            ' passed unchanged.
            Sql.Parameters.AddWithValue("@MesReferencia", IIf(MesReferencia Is Nothing, DBNull.Value, MesReferencia))
            Sql.Parameters.AddWithValue("@Motivo", Trim(Motivo))
            Sql.Parameters.AddWithValue("@Id_Usuario", Trim(Glb_Usuario))
            ' Detalle is sent as a table-valued parameter of type dbo.TT_ProrrateoEsquemaDet.
            ' DataTable columns map to that type by position, so their order and types must match
            ' it.
            Dim PT = Sql.Parameters.AddWithValue("@Detalle", Detalle)
            PT.SqlDbType = SqlDbType.Structured
            PT.TypeName = "dbo.TT_ProrrateoEsquemaDet"
            Sql.Parameters.Add("@Id_Esquema", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@iError", SqlDbType.Int).Direction = ParameterDirection.Output
            Sql.Parameters.Add("@msg", SqlDbType.NVarChar, 250).Direction = ParameterDirection.Output
            Sql.ExecuteNonQuery()
            If CInt(Sql.Parameters("@iError").Value) <> 0 Then
                MsgBox(Sql.Parameters("@msg").Value, vbExclamation, "Publicar esquema")
                Return False
            End If

            Id_Esquema = CInt(Sql.Parameters("@Id_Esquema").Value)
            MsgBox(Sql.Parameters("@msg").Value, vbInformation, "Esquema publicado")

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Error ( NOM_SP_ProrrateoPublicarEsquema )")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates an empty Detalle table with Id_Sucursal, Porcentaje and ValorReferencia in the
    ''' column order NOM_SP_ProrrateoPublicarEsquema sends. Callers add rows to it before
    ''' publishing.
    ''' </summary>
    Public Function NuevaTablaEsquemaDet() As DataTable
        Dim tabla As New DataTable("Detalle")
        With tabla.Columns
            .Add("Id_Sucursal", GetType(String))
            .Add("Porcentaje", GetType(Decimal))
            .Add("ValorReferencia", GetType(Decimal))
        End With
        Return tabla
    End Function

#End Region
End Module
