' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer, the report viewer control.
' ReportSource takes a ReportDocument (or a report path); the control shows what the stand-in
' engine keeps: the report's file name on top, the formula fields whose text was set in a small
' list below it ("name = text"), and the rows of the data source in a DataGridView filling the rest.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace Global.CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Control

        Private _fuente As Object
        Private _doc As ReportDocument
        Private ReadOnly _titulo As New Label() With {.Dock = DockStyle.Top, .Height = 20, .Name = "ReportLabel", .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _formulas As New ListBox() With {.Dock = DockStyle.Top, .Height = 64, .Name = "FormulaList", .IntegralHeight = False}
        Private ReadOnly _grid As New DataGridView() With {.Dock = DockStyle.Fill, .Name = "Grid", .ReadOnly = True,
                                                           .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}

        Public Sub New()
            MyBase.New()
            ' Docking goes from the last added: the label on top, the list under it, the grid fills.
            Controls.Add(_grid)
            Controls.Add(_formulas)
            Controls.Add(_titulo)
        End Sub

        ''' <summary>A ReportDocument, or the path of a report (loaded into a new ReportDocument).</summary>
        Public Property ReportSource As Object
            Get
                Return _fuente
            End Get
            Set(ByVal value As Object)
                If _doc IsNot Nothing Then RemoveHandler _doc.Cambio, AddressOf AlCambiar
                _fuente = value
                _doc = Nothing
                If TypeOf value Is ReportDocument Then
                    _doc = DirectCast(value, ReportDocument)
                ElseIf TypeOf value Is String Then
                    _doc = New ReportDocument()
                    _doc.Load(DirectCast(value, String))
                ElseIf value IsNot Nothing Then
                    Throw New ArgumentException("ReportSource must be a ReportDocument or a report path.")
                End If
                If _doc IsNot Nothing Then AddHandler _doc.Cambio, AddressOf AlCambiar
                RefreshReport()
            End Set
        End Property

        ''' <summary>Shows the report's current name, formula texts and rows again.</summary>
        Public Sub RefreshReport()
            _formulas.Items.Clear()
            If _doc Is Nothing Then
                _titulo.Text = ""
                _grid.DataSource = Nothing
                Return
            End If
            _titulo.Text = If(_doc.FileName, "")
            For Each f As FormulaFieldDefinition In _doc.DataDefinition.FormulaFields
                If f.IsSet Then _formulas.Items.Add(f.Name & " = " & f.Text)
            Next
            _grid.DataSource = _doc.GetDataTable()
        End Sub

        Public ReadOnly Property ReportLabel As Label
            Get
                Return _titulo
            End Get
        End Property

        Public ReadOnly Property FormulaList As ListBox
            Get
                Return _formulas
            End Get
        End Property

        Public ReadOnly Property Grid As DataGridView
            Get
                Return _grid
            End Get
        End Property

        Private Sub AlCambiar(ByVal sender As Object, ByVal e As EventArgs)
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf RefreshReport))
            Else
                RefreshReport()
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _doc IsNot Nothing Then RemoveHandler _doc.Cambio, AddressOf AlCambiar
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
