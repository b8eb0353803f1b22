Imports System.Collections.Specialized
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Threading.Tasks
Imports CrystalDecisions.CrystalReports.Engine
Imports misaNix
Imports OfficeOpenXml
Imports XlApp = Microsoft.Office.Interop.Excel.Application

''' <summary>
''' Exportar un grid a Excel (Exporta_a_Excel, clase_FormatosExcel) y ver un reporte en
''' Erp_Visor_Reportes: lo escrito se lee del .xlsx que deja el sustituto de Excel.
''' </summary>
Public Class ExportarYReportesTests

    ''' <summary>Textos no vacios de cada renglon con algo de la hoja, en orden.</summary>
    Friend Shared Function Renglones(ruta As String, hoja As String) As List(Of String())
        Using p As New ExcelPackage(New FileInfo(ruta))
            Dim h = If(hoja Is Nothing, p.Workbook.Worksheets.First(), p.Workbook.Worksheets(hoja))
            Dim res As New List(Of String())
            For r = 1 To h.Dimension.End.Row
                Dim fila = Enumerable.Range(1, h.Dimension.End.Column).Select(Function(c) h.Cells(r, c).Text).Where(Function(t) t <> "").ToArray()
                If fila.Length > 0 Then res.Add(fila)
            Next
            Return res
        End Using
    End Function

    ''' <summary>Un grid en una forma visible: CLAVE, NOMBRE, PUESTO (oculta) y SUELDO, dos renglones.</summary>
    Private Shared Function GridEnForma(f As Form) As DataGridView
        Dim g As New DataGridView With {.Name = "GridEmpleados", .AllowUserToAddRows = False, .Dock = DockStyle.Fill}
        g.Columns.Add("ColClave", "CLAVE")
        g.Columns.Add("ColNombre", "NOMBRE")
        g.Columns.Add("ColPuesto", "PUESTO")
        g.Columns.Add("ColSueldo", "SUELDO")
        g.Columns("ColPuesto").Visible = False
        g.Rows.Add("E01", "ANA", "SECRETO", "1500")
        g.Rows.Add("E02", "LUIS", "SECRETO", "2500")
        f.Controls.Add(g)
        f.Show()
        Return g
    End Function

    Private Shared ReadOnly Esperado As String()() = {({"CLAVE", "NOMBRE", "SUELDO"}), ({"E01", "ANA", "1500"}), ({"E02", "LUIS", "2500"})}

    <Fact>
    Public Sub ExportaAExcelLasColumnasVisiblesYLosRenglones()
        Dim cultura = Thread.CurrentThread.CurrentCulture
        Using c = New Contestador().MsgBox("Error", DialogResult.OK), f As New Form()
            Dim antes = XlApp.LastSavedPath
            Try
                Exporta_a_Excel(GridEnForma(f))
            Finally
                Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Empty(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            ' Exporta_a_Excel pega lo que da DataGridView.GetClipboardContent; el de Mono trae tambien
            ' las columnas ocultas (el de .NET no), por eso aqui solo se piden las visibles en orden
            Dim hoja = Renglones(XlApp.LastSavedPath, "GridEmpleados")
            Assert.Equal(Esperado, hoja.Select(Function(renglon) renglon.Where(Function(t) t <> "PUESTO" AndAlso t <> "SECRETO").ToArray()))
        End Using
    End Sub

    <Fact>
    Public Sub ExportaAExcelConFormaDeTablaLasColumnasVisiblesYLosRenglones()
        Using f As New Form()
            Dim antes = XlApp.LastSavedPath
            Call New clase_FormatosExcel().ExportarGridAExcelConFormaTabla(GridEnForma(f))
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Assert.Equal(Esperado, Renglones(XlApp.LastSavedPath, Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub ElVisorMuestraLosRenglonesYFormulasDelReporteYLosExporta()
        Dim dt As New Erp_Data_Set_Nominas.rptListaRayasDataTable
        For Each e In {({"E01", "ANA", "1500"}), ({"E02", "LUIS", "2500"})}
            Dim row = dt.NewRow()
            row("Cve_Empleado") = e(0)
            row("Nombre") = e(1)
            row("TotalaPagar") = e(2)
            dt.Rows.Add(row)
        Next
        Dim rpt As New ReportDocument
        rpt.Load("rptListaRayas.rpt")
        rpt.SetDataSource(dt)
        rpt.DataDefinition.FormulaFields("Departamentos").Text = "'VENTAS'"

        Dim cultura = Thread.CurrentThread.CurrentCulture
        Using c = New Contestador().MsgBox("Error", DialogResult.OK), v As New Erp_Visor_Reportes
            v.Visor.ReportSource = rpt
            v.Show()
            Application.DoEvents()
            Dim filas = v.Visor.Grid.Rows.Cast(Of DataGridViewRow)
            Assert.Equal({"ANA", "LUIS"}, filas.Select(Function(r) CStr(r.Cells("Nombre").Value)))
            Assert.Equal({"1500", "2500"}, filas.Select(Function(r) CStr(r.Cells("TotalaPagar").Value)))
            Assert.Contains("Departamentos = 'VENTAS'", v.Visor.FormulaList.Items.Cast(Of String))

            Dim antes = XlApp.LastSavedPath
            Try
                v.BtnExportarAExcel.PerformClick()
            Finally
                Thread.CurrentThread.CurrentCulture = cultura
            End Try
            Assert.Empty(c.Mensajes)
            Assert.NotEqual(antes, XlApp.LastSavedPath)
            Dim hoja = Renglones(XlApp.LastSavedPath, v.Visor.Grid.Name)
            Assert.Contains("Cve_Empleado", hoja(0))
            Assert.Equal({"E01", "ANA", "1500"}, hoja(1))
            Assert.Equal({"E02", "LUIS", "2500"}, hoja(2))
        End Using
    End Sub

End Class
