Imports System.Data.SqlClient
Public Class consultasGlobales


    ''' <summary>
    ''' The procedure name is taken from the "nameProcedure" entry. Every other entry becomes a
    ''' parameter, named by its key. If an error occurs, a message box is shown and a tuple is
    ''' returned with no table, the error number and the error description.
    ''' </summary>
    Public Function GetConsultaSP(params As Dictionary(Of String, Object)) As (dtSuccess As DataTable, iError As Integer, msg As String)
        On Error GoTo ErrHand
        Dim cnServer = Glb_cnnServer()
        cnServer.Dispose()

        Dim sqlCommand As SqlCommand = Nothing

        sqlCommand = New SqlCommand(params("nameProcedure").ToString(), Glb_cnnServer())
        sqlCommand.CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the procedure run without any time limit.
        sqlCommand.CommandTimeout = 0

        Dim reader As SqlDataReader
        Dim dt As DataTable
        Dim iError As Integer
        Dim msg As String

        ' Skip(1) drops the first key in enumeration order, so "nameProcedure" must be added to
        ' the dictionary first. Entries whose value is Nothing are not sent at all.
        For Each Item In params.Keys.Skip(1).ToArray()
            If params.ContainsKey(Item) AndAlso params(Item) IsNot Nothing Then
                ' Verificar si el valor es un string y darle un tamaño de 500 si es necesario
                Dim parameter As SqlParameter
                If TypeOf params(Item) Is String Then
                    ' A string longer than 500 characters is cut to that length when it is sent.
                    parameter = sqlCommand.Parameters.Add(Item, SqlDbType.NVarChar, 500)
                Else
                    parameter = sqlCommand.Parameters.Add(Item, GetSqlDbType(params(Item)))
                End If

                ' "@iError" and "@msg" must be present with a non-Nothing value. Otherwise they
                ' are never added, and reading them after the call fails into ErrHand.
                parameter.Value = params(Item)

                ' Direccionar parámetros específicos
                parameter.Direction =
        If(Item = "@iError" Or Item = "@msg", ParameterDirection.Output, ParameterDirection.Input)
            End If
        Next

        reader = sqlCommand.ExecuteReader()

        dt = New DataTable()
        dt.Load(reader)

        ' Output parameters are only filled once the reader has been consumed, which is why they
        ' are read after dt.Load.
        iError = sqlCommand.Parameters("@iError").Value
        msg = sqlCommand.Parameters("@msg").Value.ToString()

        sqlCommand = Nothing
        Return (dt, iError, msg)
ErrHand:
        MsgBox("Error en la consulta (GetConsultaSP). " + Err.Description, MsgBoxStyle.Critical, Application.ProductName)
        Return (Nothing, Err.Number, Err.Description)

    End Function

    ''' <summary>
    ''' Any type not listed, such as Decimal, Boolean or Long, is sent as NVarChar.
    ''' </summary>
    Private Function GetSqlDbType(value As Object) As SqlDbType
        ' Determinar el tipo de value y devolver el SqlDbType correspondiente
        If TypeOf value Is Integer Then
            Return SqlDbType.Int
        ElseIf TypeOf value Is String Then
            Return SqlDbType.NVarChar
        ElseIf TypeOf value Is Date Then
            Return SqlDbType.DateTime
        ElseIf TypeOf value Is TimeSpan Then
            Return SqlDbType.Time
        ElseIf TypeOf value Is DataTable Then
            Return SqlDbType.Structured
        Else
            Return SqlDbType.NVarChar
        End If
    End Function

    ''' <summary>
    ''' Only visible columns are exported. Headers go in row 1 and data starts in row 2, so grid row
    ''' i lands in sheet row i + 2.
    ''' </summary>
    Public Sub ExportarGridAExcelconColores(Grid As DataGridView)
        Dim xla As New Microsoft.Office.Interop.Excel.Application
        Dim xlw As Microsoft.Office.Interop.Excel.Workbook = xla.Workbooks.Add
        Dim xls As Microsoft.Office.Interop.Excel.Worksheet = xlw.Sheets(1)
        Dim i As Integer
        Dim d As Integer
        ' Encabezados de columnas
        d = 1
        For i = 0 To Grid.Columns.Count - 1
            If Grid.Columns(i).Visible Then
                xls.Cells(1, d).Value = Grid.Columns(i).HeaderText
                d += 1
            End If
        Next

        ' Contenido del DataGrid
        For i = 0 To Grid.Rows.Count - 1
            d = 1
            For j = 0 To Grid.Columns.Count - 1
                If Grid.Columns(j).Visible Then
                    xls.Cells(i + 2, d).Value = Grid.Rows(i).Cells(j).Value
                    ' Copiar el color de fondo
                    Dim backColor As Color = Grid.Rows(i).Cells(j).Style.BackColor
                    If backColor <> Color.Empty Then
                        ' RGB packs the colour as R + G*256 + B*65536, the order Excel's Color
                        ' property expects. For example, pure red (255,0,0) becomes 255.
                        xls.Cells(i + 2, d).Interior.Color = RGB(backColor.R, backColor.G, backColor.B)
                    End If

                    ' Copiar el color de texto
                    Dim foreColor As Color = Grid.Rows(i).Cells(j).Style.ForeColor
                    If foreColor <> Color.Empty Then
                        xls.Cells(i + 2, d).Font.Color = RGB(foreColor.R, foreColor.G, foreColor.B)
                    End If
                    d += 1
                End If
            Next
        Next

        ' Convertir el rango en una tabla y aplicar el estilo Excel 2007
        xls.ListObjects.Add(Microsoft.Office.Interop.Excel.XlListObjectSourceType.xlSrcRange,
                            xls.Range("A1").Resize(Grid.Rows.Count + 1, d - 1),
                            , Microsoft.Office.Interop.Excel.XlYesNoGuess.xlYes).TableStyle = "TableStyleLight8" ' Estilo de tabla "Table Style Light 8"

        ' Ajustar el ancho de las columnas al contenido (opcional)
        xls.Columns.AutoFit()

        ' Hacer visible Excel
        xla.Visible = True
    End Sub

End Class
