Imports System.Data.SqlClient

Public Class consultasGenericasPermisosRH


    ''' <summary>
    ''' The first key must be "nameProcedure". The rest are procedure parameters named with "@".
    ''' </summary>
    Public Function GetConsultaSP(ByVal params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo ControlError
        Glb_cnnServer.Dispose()

        Dim cmdSQL As SqlCommand = Nothing

        cmdSQL = New SqlCommand(params("nameProcedure").ToString, Glb_cnnServer)
        cmdSQL.CommandType = CommandType.StoredProcedure
        ' Zero means the command waits with no time limit.
        cmdSQL.CommandTimeout = 0

        ' Agregar parámetros dinámicamente al comando
        For Each paramName As String In params.Keys.Skip(1) ' Ignorar el primer valor que es el nombre del procedimiento
            ' A Nothing value adds no parameter at all, so the procedure's own default applies.
            If params.ContainsKey(paramName) AndAlso params(paramName) IsNot Nothing Then
                ' Determinar el tipo de parámetro según el tipo del valor
                Dim sqlType As SqlDbType = GetSqlDbType(params(paramName))

                ' Agregar el parámetro al comando SqlCommand
                cmdSQL.Parameters.Add(paramName, sqlType)
                cmdSQL.Parameters(paramName).Value = params(paramName)
                ' Only "@iError" and "@msg" are output parameters. Every other parameter is input.
                cmdSQL.Parameters(paramName).Direction = If(paramName = "@iError" Or paramName = "@msg", ParameterDirection.Output, ParameterDirection.Input)
                If cmdSQL.Parameters(paramName).Direction = ParameterDirection.Output AndAlso sqlType = SqlDbType.NVarChar Then cmdSQL.Parameters(paramName).Size = -1
            End If
        Next

        Dim dr As SqlDataReader = cmdSQL.ExecuteReader()

        ' Crear la tabla temporal y cargar los datos
        Dim dtPuestos As New DataTable
        dtPuestos.Load(dr)

        ' Liberar el comando
        cmdSQL = Nothing

        Return dtPuestos

' On any error a message is shown and the function returns Nothing.
ControlError:
        MsgBox("Error en la consulta (GetConsultaSP). " + Err.Description, MsgBoxStyle.Critical, Application.ProductName)
    End Function

    ' Función para obtener el tipo de SqlDbType a partir del valor
    Private Function GetSqlDbType(ByVal value As Object) As SqlDbType
        If TypeOf value Is Integer Then
            Return SqlDbType.Int
        ElseIf TypeOf value Is String Then
            Return SqlDbType.NVarChar
        ElseIf TypeOf value Is DateTime Then
            Return SqlDbType.DateTime
        ElseIf TypeOf value Is DataTable Then
            ' The DataTable's columns must match the server's table type in count and order.
            Return SqlDbType.Structured ' Utilizar SqlDbType.Structured para TVP
        Else
            ' Boolean, Decimal, Long and any other type are sent as NVarChar.
            Return SqlDbType.NVarChar
        End If
    End Function

End Class
