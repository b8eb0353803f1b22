' Runs the stored procedure named by the "nameProcedure" entry and sends the other dictionary
' entries as its parameters, then returns the rows it reads as a DataTable. GetSqlDbType picks
' each parameter's SQL type from its value, and the output values of @iError and @msg are copied
' back into the same dictionary for the caller.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Windows.Forms
Public Class ABC_SQL_Azure_Porfile

    Public Function GetConsultaSP(params As Dictionary(Of String, Object)) As DataTable
        On Error GoTo Err_Renamed

        Conexiones.Glb_cnnServer.Dispose()
        Dim cmd As SqlClient.SqlCommand = Nothing

        cmd = New SqlClient.SqlCommand(params("nameProcedure").ToString(), Conexiones.Glb_cnnServer())
        cmd.CommandType = CommandType.StoredProcedure

        ' Set timeout at command level
        cmd.CommandTimeout = 0

        ' Loop through params Dictionary starting from the second parameter
        For Each key As String In params.Keys.Skip(1)

            ' The loop skips whichever key enumerates first, so nameProcedure must be the first
            ' entry added; entries whose value is Nothing are left off the command entirely.
            If params.ContainsKey(key) AndAlso params(key) IsNot Nothing Then
                ' The SQL type follows the value's runtime type, so an Integer 5 maps to Int while
                ' a Long or Decimal falls through to NVarChar.
                cmd.Parameters.Add(key, GetSqlDbType(params(key)))
                cmd.Parameters(key).Value = params(key)
                ' Output parameters still carry the value passed in, so their SQL type comes from
                ' that initial value.
                If key = "@iError" Or key = "@msg" Then
                    cmd.Parameters(key).Direction = ParameterDirection.Output
                Else
                    cmd.Parameters(key).Direction = ParameterDirection.Input
                End If
            End If
        Next


        ' Executing query and loading into DataTable
        Dim tableData As SqlDataReader = cmd.ExecuteReader()

        Dim dtConsulta As New DataTable

        dtConsulta.Load(tableData)

        ' Output parameters are filled once the reader is consumed; their values go back into
        ' params, where the caller reads @iError and @msg.
        For Each parametro As SqlClient.SqlParameter In cmd.Parameters
            If parametro.Direction = ParameterDirection.Output Then params(parametro.ParameterName) = parametro.Value
        Next

        cmd = Nothing

        GetConsultaSP = dtConsulta

Exit Function
' Any failure above shows a message box and returns Nothing, since the function result is never
' assigned.
Err_Renamed:
        MsgBox("Error en la consulta (GetConsultaSP). " & Err.Description, MsgBoxStyle.Critical, Application.ProductName)
    End Function

    Private Function GetSqlDbType(value As Object) As SqlDbType
        If TypeOf value Is Integer Then Return SqlDbType.Int
        If TypeOf value Is String Then Return SqlDbType.NVarChar
        If TypeOf value Is DateTime Then Return SqlDbType.DateTime
        ' A DataTable becomes a structured parameter, the form a table-valued procedure argument
        ' takes.
        If TypeOf value Is DataTable Then Return SqlDbType.Structured

        Return SqlDbType.NVarChar
    End Function

End Class
