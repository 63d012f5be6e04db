' Stand-in for Crystal Reports' CrystalDecisions.Windows.Forms.CrystalReportViewer (SAP Crystal
' Reports for Visual Studio). It lays out nothing: a read-only text box shows the report's name,
' the window's title, the selection formula, the parameter values and the rows of each
' data-source table (of the report and of its subreports).
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Data
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.UserControl

        Private ReadOnly txtReport As Global.System.Windows.Forms.TextBox
        Private m_ReportSource As Object
        Private m_SelectionFormula As String = ""
        Private m_ViewTimeSelectionFormula As String = ""
        Private m_ZoomFactor As Integer = 100
        Private m_Form As Global.System.Windows.Forms.Form

        Public Sub New()
            txtReport = New Global.System.Windows.Forms.TextBox
            txtReport.Name = "txtReport"
            txtReport.Multiline = True
            txtReport.ReadOnly = True
            txtReport.WordWrap = False
            txtReport.TabStop = False
            txtReport.ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
            txtReport.Dock = Global.System.Windows.Forms.DockStyle.Fill
            txtReport.BackColor = Global.System.Drawing.Color.White
            txtReport.Font = New Global.System.Drawing.Font(Global.System.Drawing.FontFamily.GenericMonospace, 9.0!)
            Me.Controls.Add(txtReport)
        End Sub

        Public Property ActiveViewIndex() As Integer = -1
        Public Property DisplayGroupTree() As Boolean = True
        Public Property ShowGotoPageButton() As Boolean = True
        Public Property ShowGroupTreeButton() As Boolean = True

        ''' <summary>
        ''' The report shown: a ReportDocument.
        ''' </summary>
        Public Property ReportSource() As Object
            Get
                Return m_ReportSource
            End Get
            Set(ByVal value As Object)
                m_ReportSource = value
                ShowReport()
            End Set
        End Property

        Public Property SelectionFormula() As String
            Get
                Return m_SelectionFormula
            End Get
            Set(ByVal value As String)
                m_SelectionFormula = value
                ShowReport()
            End Set
        End Property

        Public Property ViewTimeSelectionFormula() As String
            Get
                Return m_ViewTimeSelectionFormula
            End Get
            Set(ByVal value As String)
                m_ViewTimeSelectionFormula = value
                ShowReport()
            End Set
        End Property

        ''' <summary>
        ''' Sets the zoom in percent.
        ''' </summary>
        Public Sub Zoom(ByVal zoomFactor As Integer)
            m_ZoomFactor = zoomFactor
            ShowReport()
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            ' The title is shown too, and callers set it after the report.
            If m_Form IsNot Nothing Then RemoveHandler m_Form.TextChanged, AddressOf Form_TextChanged
            m_Form = Me.FindForm()
            If m_Form IsNot Nothing Then AddHandler m_Form.TextChanged, AddressOf Form_TextChanged
            ShowReport()
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            ShowReport()
        End Sub

        Private Sub Form_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowReport()
        End Sub

        Private Sub ShowReport()
            Dim sb As New StringBuilder
            Dim report As ReportDocument = TryCast(m_ReportSource, ReportDocument)
            If report Is Nothing Then
                sb.AppendLine("No report.")
            Else
                sb.AppendLine("Report: " & report.ReportName)
            End If
            If m_Form IsNot Nothing Then sb.AppendLine("Window: " & m_Form.Text)
            sb.AppendLine("Selection formula: " & m_SelectionFormula)
            If m_ViewTimeSelectionFormula <> "" Then sb.AppendLine("View time selection formula: " & m_ViewTimeSelectionFormula)
            sb.AppendLine("Zoom: " & m_ZoomFactor & "%")
            If report IsNot Nothing Then AppendReport(sb, report, "")
            txtReport.Text = sb.ToString()
            txtReport.Select(0, 0)
        End Sub

        Private Shared Sub AppendReport(ByVal sb As StringBuilder, ByVal report As ReportDocument, ByVal indent As String)
            For Each field As ParameterFieldDefinition In report.DataDefinition.ParameterFields.Fields
                If field.HasValue Then sb.AppendLine(indent & "Parameter " & field.Name & " = " & CellText(field.Value))
            Next
            For Each table As Table In report.Database.Tables
                sb.AppendLine()
                sb.Append(indent & "Table " & table.Name & " (" & table.Data.Rows.Count & " rows")
                If table.Location <> "" Then sb.Append(", location " & table.Location)
                If table.LogOnInfo.ConnectionInfo.DatabaseName <> "" Then sb.Append(", database " & table.LogOnInfo.ConnectionInfo.DatabaseName)
                sb.AppendLine(")")
                Dim names As New List(Of String)
                For Each column As DataColumn In table.Data.Columns
                    names.Add(column.ColumnName)
                Next
                sb.AppendLine(indent & "  " & String.Join(" | ", names.ToArray()))
                For Each row As DataRow In table.Data.Rows
                    Dim cells As New List(Of String)
                    For Each column As DataColumn In table.Data.Columns
                        cells.Add(CellText(row(column)))
                    Next
                    sb.AppendLine(indent & "  " & String.Join(" | ", cells.ToArray()))
                Next
            Next
            For Each subreport As ReportDocument In report.Subreports
                sb.AppendLine()
                sb.AppendLine(indent & "Subreport: " & subreport.ReportName)
                AppendReport(sb, subreport, indent & "  ")
            Next
        End Sub

        Private Shared Function CellText(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If TypeOf value Is Byte() Then Return "(" & CType(value, Byte()).Length & " bytes)"
            Return Convert.ToString(value)
        End Function
    End Class

End Namespace
