' Stand-in for CrystalDecisions.CrystalReports.Engine (the Crystal Reports engine): ReportDocument
' with the members misaNix calls: New (also from a form designer, so it is a Component),
' Load(path), SetDataSource(DataTable | DataSet | IEnumerable), DataDefinition.FormulaFields(name)
' .Text, Refresh, Close. No .rpt is read or rendered: Load keeps the report's file name (the file
' need not exist), SetDataSource keeps the data, and the formula texts are kept as set. The
' viewer (CrystalDecisions.Windows.Forms.CrystalReportViewer) shows those.
Imports System.Collections
Imports System.ComponentModel
Imports System.Data

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private _archivo As String
        Private _datos As Object
        Private _definicion As DataDefinition

        ''' <summary>Raised when the data, the formulas or the report change, so a viewer redraws.</summary>
        Friend Event Cambio As EventHandler

        Public Sub New()
            MyBase.New()
            NuevaDefinicion()
        End Sub

        Private Sub NuevaDefinicion()
            If _definicion IsNot Nothing Then RemoveHandler _definicion.FormulaFields.Cambio, AddressOf AvisarCambio
            _definicion = New DataDefinition()
            AddHandler _definicion.FormulaFields.Cambio, AddressOf AvisarCambio
        End Sub

        ''' <summary>Path given to Load (Nothing before Load and after Close).</summary>
        Public ReadOnly Property FileName As String
            Get
                Return _archivo
            End Get
        End Property

        Public ReadOnly Property IsLoaded As Boolean
            Get
                Return _archivo IsNot Nothing
            End Get
        End Property

        ''' <summary>What SetDataSource was given (a DataTable, DataSet or IEnumerable), or Nothing.</summary>
        Public ReadOnly Property DataSource As Object
            Get
                Return _datos
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _definicion
            End Get
        End Property

        ''' <summary>Opens a report: keeps its name; data and formula texts start empty.</summary>
        Public Sub Load(ByVal filename As String)
            If String.IsNullOrEmpty(filename) Then Throw New ArgumentException("Load report failed: no file name.", NameOf(filename))
            _archivo = filename
            _datos = Nothing
            NuevaDefinicion()
            AvisarCambio(Me, EventArgs.Empty)
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            Guardar(dataTable)
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            Guardar(dataSet)
        End Sub

        Public Sub SetDataSource(ByVal enumerable As IEnumerable)
            Guardar(enumerable)
        End Sub

        ''' <summary>A typed DataTable is both a DataTable and an IEnumerable: this overload takes it
        ''' without ambiguity, as a DataTable.</summary>
        Public Sub SetDataSource(Of TRow As DataRow)(ByVal typedTable As TypedTableBase(Of TRow))
            Guardar(typedTable)
        End Sub

        Private Sub Guardar(ByVal datos As Object)
            If datos Is Nothing Then Throw New ArgumentNullException("dataSource")
            _datos = datos
            AvisarCambio(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The rows of the data source as one table: a DataTable as it is, the first table
        ''' with rows of a DataSet (else its first table), and for an IEnumerable one column per
        ''' public property of its items (or one "Value" column for plain values). Nothing when no
        ''' data was set.</summary>
        Public Function GetDataTable() As DataTable
            If _datos Is Nothing Then Return Nothing
            If TypeOf _datos Is DataTable Then Return DirectCast(_datos, DataTable)
            If TypeOf _datos Is DataSet Then
                Dim ds = DirectCast(_datos, DataSet)
                If ds.Tables.Count = 0 Then Return New DataTable()
                Return If(ds.Tables.Cast(Of DataTable).FirstOrDefault(Function(t) t.Rows.Count > 0), ds.Tables(0))
            End If
            Dim tabla As New DataTable("Datos")
            Dim props As PropertyDescriptorCollection = Nothing
            For Each item As Object In DirectCast(_datos, IEnumerable)
                If props Is Nothing Then
                    props = If(item Is Nothing OrElse TypeOf item Is String OrElse item.GetType().IsPrimitive,
                               New PropertyDescriptorCollection(Nothing), TypeDescriptor.GetProperties(item))
                    If props.Count = 0 Then
                        tabla.Columns.Add("Value", GetType(Object))
                    Else
                        For Each p As PropertyDescriptor In props
                            tabla.Columns.Add(p.Name, If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
                        Next
                    End If
                End If
                If props.Count = 0 Then
                    tabla.Rows.Add(item)
                Else
                    tabla.Rows.Add(props.Cast(Of PropertyDescriptor).Select(Function(p) If(p.GetValue(item), DBNull.Value)).ToArray())
                End If
            Next
            Return tabla
        End Function

        ''' <summary>The data was pushed with SetDataSource, so there is nothing to fetch again;
        ''' a viewer showing this report redraws.</summary>
        Public Sub Refresh()
            AvisarCambio(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Closes the report: name, data and formula texts are dropped.</summary>
        Public Sub Close()
            _archivo = Nothing
            _datos = Nothing
            NuevaDefinicion()
            AvisarCambio(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub AvisarCambio(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DataDefinition
        Private ReadOnly _formulas As New FormulaFieldDefinitions()

        Public ReadOnly Property FormulaFields As FormulaFieldDefinitions
            Get
                Return _formulas
            End Get
        End Property
    End Class

    ''' <summary>The report's formula fields by name (any case). With no .rpt to read the names
    ''' from, a field is made the first time it is asked for.</summary>
    Public Class FormulaFieldDefinitions
        Implements IEnumerable

        Private ReadOnly _lista As New List(Of FormulaFieldDefinition)
        Friend Event Cambio As EventHandler

        Default Public ReadOnly Property Item(ByVal fieldName As String) As FormulaFieldDefinition
            Get
                Dim f = _lista.FirstOrDefault(Function(x) String.Equals(x.Name, fieldName, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    f = New FormulaFieldDefinition(fieldName, Me)
                    _lista.Add(f)
                End If
                Return f
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As FormulaFieldDefinition
            Get
                Return _lista(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _lista.GetEnumerator()
        End Function

        Friend Sub Avisar()
            RaiseEvent Cambio(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class FormulaFieldDefinition
        Private ReadOnly _duenio As FormulaFieldDefinitions
        Private _texto As String = ""

        Friend Sub New(ByVal nombre As String, ByVal duenio As FormulaFieldDefinitions)
            Name = nombre
            _duenio = duenio
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property FormulaName As String
            Get
                Return "{@" & Name & "}"
            End Get
        End Property

        ''' <summary>True once Text has been assigned.</summary>
        Public ReadOnly Property IsSet As Boolean

        ''' <summary>The formula text, in Crystal syntax, as the program set it.</summary>
        Public Property Text As String
            Get
                Return _texto
            End Get
            Set(ByVal value As String)
                _texto = If(value, "")
                _IsSet = True
                _duenio.Avisar()
            End Set
        End Property
    End Class

End Namespace

Namespace Global.CrystalDecisions.Shared

    ''' <summary>Export formats of the engine. Nothing in misaNix exports; the type keeps the
    ''' namespace that several files import.</summary>
    Public Enum ExportFormatType
        NoFormat = 0
        CrystalReport = 1
        RichText = 2
        WordForWindows = 3
        Excel = 4
        PortableDocFormat = 5
    End Enum

End Namespace
