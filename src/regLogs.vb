' Sends log rows and validation queries to SQL Server stored procedures. Callers build a
' dictionary whose first entry, "nameProcedure", names the procedure; the remaining entries are
' parameter names and values. OperacionSPBool and OperacionLogSP turn those entries into
' SqlParameters typed by GetSqlDbType and run the procedure on the shared connection
' Glb_cnnServer. AgregarLog packs five strings into a one-row DataTable, while ConsultarValidacion
' reads an output flag back. Failures are reported with message boxes instead of being thrown.
Imports System.Data.SqlClient

Public Class regLogs
    ''' <summary>
    ''' infoLogs needs at least five elements. A shorter array throws when the row is added and ends
    ''' in the Catch's message box, and any extra elements are ignored.
    ''' </summary>
    Sub AgregarLog(infoLogs() As String)
        Try
            Dim dtDatos As New DataTable
            dtDatos.Columns.Add("Campo1")
            dtDatos.Columns.Add("Campo2")
            dtDatos.Columns.Add("Campo3")
            dtDatos.Columns.Add("Campo4")
            dtDatos.Columns.Add("Campo5")

            dtDatos.Rows.Add(infoLogs(0), infoLogs(1), infoLogs(2), infoLogs(3), infoLogs(4))
            Dim Parametros As New Dictionary(Of [String], Object)
            Parametros.Add("nameProcedure", "logs.ABCLogs")
            Parametros.Add("@Operacion", 1)
            ' A DataTable value maps to SqlDbType.Structured, so this one-row table is sent as a
            ' table-valued parameter. The DataTable that OperacionLogSP returns is discarded.
            Parametros.Add("@dtTdatos", dtDatos)
            OperacionLogSP(Parametros)
        Catch ex As Exception
            MsgBox("Error en el registro del Log: " & ex.Message.ToString())
        End Try
    End Sub
    Function ConsultarValidacion(Encabezado As String) As Boolean
        Try
            Dim Parametros As New Dictionary(Of [String], Object)
            Parametros.Add("nameProcedure", "sp_validaciones")
            Parametros.Add("@Encabezado", Encabezado)
            ' Seeding 0 makes the key present and non-Nothing, so OperacionSPBool creates it as an
            ' output parameter.
            Parametros.Add("@iError", 0)

            ' On failure OperacionSPBool returns Nothing, so the next line throws and lands in
            ' this function's Catch, producing a second message box.
            Parametros = OperacionSPBool(Parametros)
            Dim iError As Integer = CType(Parametros("@iError"), Integer)

            If iError = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Error en la consulta: " & ex.Message.ToString())
        End Try
    End Function


    Public Function OperacionSPBool(ByVal params As Dictionary(Of [String], [Object])) As Dictionary(Of [String], [Object])
        On Error GoTo NotificaError
        If Glb_cnnServer.State = ConnectionState.Open Then Glb_cnnServer.Dispose()
        Dim sqlCmd As SqlClient.SqlCommand = Nothing

        sqlCmd = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandTimeout = 0

        ' Skip(1) drops the first key, which both callers fill with the procedure name; every
        ' later key becomes a parameter. This means the order in which callers add entries
        ' matters.
        Dim parameterKeys() As String = params.Keys.Skip(1).ToArray()

        For Each key In parameterKeys
            ' Keys whose value is Nothing are not sent at all.
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                Dim param As New SqlParameter(key, GetSqlDbType(params(key)))

                ' Asigna el valor de salida solo si es necesario
                param.Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                param.Value = params(key)

                sqlCmd.Parameters.Add(param)
            End If
        Next


        sqlCmd.ExecuteNonQuery()

        ' Recupera los valores de salida
        For Each key In parameterKeys
            ' After execution, the output values are written back into the dictionary that was
            ' passed in, and that same dictionary is returned, so the caller sees its inputs plus
            ' the updated outputs.
            If sqlCmd.Parameters.Contains(key) AndAlso sqlCmd.Parameters(key).Direction = ParameterDirection.Output Then
                params(key) = sqlCmd.Parameters(key).Value
            End If
        Next

        sqlCmd = Nothing
        Return params

' With On Error GoTo, any runtime error in the body jumps here. The success path returns before
' reaching this label.
NotificaError:
        MsgBox("Error en la consulta (OperacionSPBool). " & Err.Description, MsgBoxStyle.Critical, Application.ProductName)
        Return Nothing
    End Function

    Public Function OperacionLogSP(ByVal params As Dictionary(Of [String], [Object])) As DataTable
        On Error GoTo NotificaError
        If Glb_cnnServer.State = ConnectionState.Open Then Glb_cnnServer.Dispose()
        Dim sqlCmd As SqlClient.SqlCommand = Nothing

        sqlCmd = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer)
        sqlCmd.CommandType = CommandType.StoredProcedure
        sqlCmd.CommandTimeout = 0

        Dim parameterKeys() As String = params.Keys.Skip(1).ToArray()

        For Each key In parameterKeys
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                sqlCmd.Parameters.Add(key, GetSqlDbType(params(key)))
                sqlCmd.Parameters(key).Value = params(key)
                sqlCmd.Parameters(key).Direction = If(key = "@iError" Or key = "@msg", ParameterDirection.Output, ParameterDirection.Input)
            End If
        Next

        Dim reader As SqlDataReader = sqlCmd.ExecuteReader()
        Dim dt As New DataTable()
        ' All rows from the reader are loaded into a new DataTable.
        dt.Load(reader)

        sqlCmd = Nothing
        Return dt

NotificaError:
        ' After the message box, there is no Return, so the function yields Nothing.
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, MsgBoxStyle.Critical, Application.ProductName)
    End Function


    ''' <summary>
    ''' Integer maps to Int, String to NVarChar, DateTime to DateTime and DataTable to Structured.
    ''' Any other type, such as Boolean or Decimal, falls back to NVarChar.
    ''' </summary>
    Private Function GetSqlDbType(value As [Object]) As SqlDbType
        If TypeOf value Is Integer Then
            Return SqlDbType.Int
        ElseIf TypeOf value Is String Then
            Return SqlDbType.NVarChar
        ElseIf TypeOf value Is DateTime Then
            Return SqlDbType.DateTime
        ElseIf TypeOf value Is DataTable Then
            Return SqlDbType.Structured
        Else
            Return SqlDbType.NVarChar
        End If
    End Function
End Class
