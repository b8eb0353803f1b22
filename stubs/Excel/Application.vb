' Stand-in for Excel as misaNix drives it through COM (Microsoft.Office.Interop.Excel): the
' Application host (ProgId "Excel.Application", so VB's CreateObject finds it), Workbooks, Workbook,
' Sheets and Window, with the members misaNix calls. Workbooks live in memory; Workbook.SaveAs
' writes an .xlsx with EPPlus, and making the Application visible writes each of its workbooks to a
' new file misaNix_excel_<n>.xlsx in the temp folder, whose path Application.LastSavedPath gives.
' Errors are thrown as COMException, as the interop does.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Friend ReadOnly Libros As New List(Of Workbook)
        Friend LibroActivo As Workbook
        Private _visible As Boolean
        Private Shared _ultimo As String
        Private Shared _n As Integer

        Public Sub New()
        End Sub

        ''' <summary>Path of the last .xlsx written by SaveAs or by making an Application visible.</summary>
        Public Shared ReadOnly Property LastSavedPath As String
            Get
                Return _ultimo
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveWindow As New Window(Me)
        ''' <summary>
        ''' DisplayAlerts, ScreenUpdating, EnableEvents and Calculation are only kept here: nothing
        ''' in this stub reads them, unlike Excel, where they govern prompts, redrawing, event
        ''' firing and recalculation.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public Property Calculation As Object = XlCalculation.xlCalculationAutomatic

        ''' <summary>Showing Excel shows its workbooks: each is written to a new temp .xlsx.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Not _visible Then
                    For Each libro In Libros.ToList()
                        libro.Guardar(NuevoTemporal())
                    Next
                End If
                _visible = value
            End Set
        End Property

        ''' <summary>
        ''' Every workbook is dropped unsaved without asking, whatever DisplayAlerts holds; Excel
        ''' asks about unsaved changes while DisplayAlerts is True.
        ''' </summary>
        Public Sub Quit()
            For Each libro In Libros.ToList()
                libro.Close()
            Next
            _visible = False
        End Sub

        Friend Shared Sub Guardado(ByVal ruta As String)
            _ultimo = ruta
        End Sub

        Private Shared Function NuevoTemporal() As String
            SyncLock GetType(Application)
                Dim ruta As String
                Do
                    _n += 1
                    ruta = Path.Combine(Path.GetTempPath(), "misaNix_excel_" & _n & ".xlsx")
                Loop While File.Exists(ruta)
                File.WriteAllBytes(ruta, New Byte() {}) ' claims the name
                Return ruta
            End SyncLock
        End Function
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly _app As Application

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        ''' <summary>A new workbook with one empty sheet, Hoja1; it becomes the active one.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            ' Template is ignored and the new workbook always has one sheet, unlike Excel, which
            ' builds the workbook from the template file when one is given.
            Dim libro As New Workbook(_app)
            libro.Sheets.Add()
            Return libro
        End Function

        ''' <summary>Opens an .xlsx (cell values and formulas), or a .csv / .txt (comma / tab).</summary>
        Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing,
                             Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing) As Workbook
            ' UpdateLinks, ReadOnly, Format and Password are ignored here, unlike Excel, which
            ' honours them.
            If Not File.Exists(Filename) Then Throw Xl.Fallo("No se encuentra el archivo '" & Filename & "'.")
            Dim libro As New Workbook(_app)
            Xlsx.Leer(libro, Path.GetFullPath(Filename))
            Return libro
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    Dim l = _app.Libros.FirstOrDefault(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If l Is Nothing Then Throw Xl.Fallo("No hay libro '" & CStr(Index) & "'.")
                    Return l
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > _app.Libros.Count Then Throw Xl.Fallo("Subíndice fuera del intervalo.")
                Return _app.Libros(i - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _app.Libros.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _app.Libros.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly Hojas As New List(Of Worksheet)
        Friend HojaActiva As Worksheet
        Friend Ruta As String
        Friend Tablas As Integer
        Private Shared _cuenta As Integer

        Friend Sub New(ByVal app As Application)
            Me.App = app
            Sheets = New Sheets(Me)
            Name = "Libro" & Threading.Interlocked.Increment(_cuenta)
            app.Libros.Add(Me)
            app.LibroActivo = Me
        End Sub

        Friend Property Name As String

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Sheets
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing,
                          Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing,
                          Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As Object = Nothing,
                          Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing,
                          Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing,
                          Optional ByVal Local As Object = Nothing)
            ' FileFormat and the other options are ignored and the file is always written as
            ' .xlsx, unlike Excel, which saves in the FileFormat given.
            Dim ruta = Path.GetFullPath(CStr(Filename))
            If Path.GetExtension(ruta) = "" Then ruta &= ".xlsx"
            Guardar(ruta)
            Ruta = ruta
            Name = Path.GetFileName(ruta)
        End Sub

        ''' <summary>Closes the workbook; with SaveChanges True it is written first (to Filename if given).</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing,
                         Optional ByVal RouteWorkbook As Object = Nothing)
            ' With SaveChanges missing the workbook closes unsaved without asking, and with True
            ' but no Filename and no earlier SaveAs nothing is written; Excel would ask in these
            ' cases instead.
            If Not Xl.Falta(SaveChanges) AndAlso CBool(SaveChanges) Then
                If Not Xl.Falta(Filename) Then
                    SaveAs(Filename)
                ElseIf Ruta IsNot Nothing Then
                    Guardar(Ruta)
                End If
            End If
            App.Libros.Remove(Me)
            If App.LibroActivo Is Me Then App.LibroActivo = App.Libros.LastOrDefault()
        End Sub

        Friend Sub Guardar(ByVal ruta As String)
            Xlsx.Escribir(Me, ruta)
            Application.Guardado(ruta)
        End Sub
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly _libro As Workbook

        Friend Sub New(ByVal libro As Workbook)
            _libro = libro
        End Sub

        ''' <summary>By position (1 = first) or by name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Dim h = _libro.Hojas.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If h Is Nothing Then Throw Xl.Fallo("No hay hoja '" & CStr(Index) & "'.")
                    Return h
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > _libro.Hojas.Count Then Throw Xl.Fallo("Subíndice fuera del intervalo.")
                Return _libro.Hojas(i - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _libro.Hojas.Count
            End Get
        End Property

        ''' <summary>Inserts Count new sheets before Before, after After, or else before the active
        ''' sheet; the last one added becomes active and is returned.</summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing,
                            Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Worksheet
            Dim cuantas = If(Xl.Falta(Count), 1, CInt(Count))
            Dim pos As Integer
            If Not Xl.Falta(Before) Then
                pos = _libro.Hojas.IndexOf(DirectCast(Before, Worksheet))
            ElseIf Not Xl.Falta(After) Then
                pos = _libro.Hojas.IndexOf(DirectCast(After, Worksheet)) + 1
            Else
                pos = If(_libro.HojaActiva Is Nothing, 0, _libro.Hojas.IndexOf(_libro.HojaActiva))
            End If
            If pos < 0 Then Throw Xl.Fallo("La hoja de referencia no es de este libro.")
            Dim nueva As Worksheet = Nothing
            For k = 1 To cuantas
                Dim n = 1
                Do While _libro.Hojas.Any(Function(x) String.Equals(x.Name, "Hoja" & n, StringComparison.OrdinalIgnoreCase))
                    n += 1
                Loop
                nueva = New Worksheet(_libro, "Hoja" & n)
                _libro.Hojas.Insert(pos, nueva)
                pos += 1
            Next
            nueva.Activate()
            Return nueva
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _libro.Hojas.ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>The window of the active sheet: frozen panes.</summary>
    Public Class Window
        Private ReadOnly _app As Application
        Private _congelar As Boolean

        Friend Sub New(ByVal app As Application)
            _app = app
        End Sub

        Public Property SplitRow As Integer
        Public Property SplitColumn As Integer

        ''' <summary>True freezes the rows above SplitRow and the columns left of SplitColumn of the
        ''' active sheet; False unfreezes it.</summary>
        Public Property FreezePanes As Boolean
            Get
                Return _congelar
            End Get
            Set(ByVal value As Boolean)
                Dim libro = _app.LibroActivo
                If libro Is Nothing OrElse libro.HojaActiva Is Nothing Then Throw Xl.Fallo("No hay ventana activa.")
                _congelar = value
                libro.HojaActiva.FilasFijas = If(value, SplitRow, 0)
                libro.HojaActiva.ColumnasFijas = If(value, SplitColumn, 0)
            End Set
        End Property
    End Class

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignCenterAcrossSelection = 7
        xlHAlignDistributed = -4117
        xlHAlignFill = 5
        xlHAlignGeneral = 1
        xlHAlignJustify = -4130
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Enum XlVAlign
        xlVAlignBottom = -4107
        xlVAlignCenter = -4108
        xlVAlignDistributed = -4117
        xlVAlignJustify = -4130
        xlVAlignTop = -4160
    End Enum

    Public Enum XlListObjectSourceType
        xlSrcExternal = 0
        xlSrcRange = 1
        xlSrcXml = 2
        xlSrcQuery = 3
    End Enum

    Public Enum XlYesNoGuess
        xlGuess = 0
        xlYes = 1
        xlNo = 2
    End Enum

    Public Enum XlCalculation
        xlCalculationAutomatic = -4105
        xlCalculationManual = -4135
        xlCalculationSemiautomatic = 2
    End Enum

    Public Enum XlFormatConditionType
        xlCellValue = 1
        xlExpression = 2
    End Enum

    Public Enum XlFormatConditionOperator
        xlBetween = 1
        xlNotBetween = 2
        xlEqual = 3
        xlNotEqual = 4
        xlGreater = 5
        xlLess = 6
        xlGreaterEqual = 7
        xlLessEqual = 8
    End Enum

End Namespace
