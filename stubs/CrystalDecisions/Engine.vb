' Stand-in for Crystal Reports' CrystalDecisions.CrystalReports.Engine (SAP Crystal Reports for
' Visual Studio): the report document and what it holds. It reads no .rpt and lays out nothing;
' it keeps what the program hands a report (data-source tables, parameter values, table
' locations and logon info, subreports by name) for the viewer to show.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Data
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report: its tables, parameter values and subreports.
    ''' </summary>
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly m_Database As New Database
        Private ReadOnly m_ReportDefinition As New ReportDefinition
        Private ReadOnly m_DataDefinition As New DataDefinition
        Private ReadOnly m_Subreports As New List(Of ReportDocument)
        Private m_SubreportName As String

        ''' <summary>
        ''' The report's tables: one for each table of the data set handed to SetDataSource.
        ''' </summary>
        Public ReadOnly Property Database() As Database
            Get
                Return m_Database
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_ReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return m_DataDefinition
            End Get
        End Property

        ''' <summary>
        ''' The subreport of that name; the same one every time it is asked for.
        ''' </summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            For Each subreport As ReportDocument In m_Subreports
                If String.Equals(subreport.m_SubreportName, subreportName, StringComparison.OrdinalIgnoreCase) Then Return subreport
            Next
            Dim newSubreport As New ReportDocument
            newSubreport.m_SubreportName = subreportName
            m_Subreports.Add(newSubreport)
            Return newSubreport
        End Function

        ''' <summary>
        ''' Keeps each table of the data set as a report table of the same name (replacing one of
        ''' that name).
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            For Each dataTable As DataTable In dataSet.Tables
                m_Database.Tables.SetData(dataTable)
            Next
        End Sub

        ''' <summary>
        ''' Sets the value of the parameter field of that name (adding the field if the report has
        ''' none of that name yet).
        ''' </summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Dim field As ParameterFieldDefinition = m_DataDefinition.ParameterFields.Field(name)
            field.Value = val
            field.HasValue = True
        End Sub

        ''' <summary>
        ''' The name the viewer shows: a subreport's name, else the class name.
        ''' </summary>
        Friend Overridable ReadOnly Property ReportName() As String
            Get
                If m_SubreportName IsNot Nothing Then Return m_SubreportName
                Return Me.GetType().Name
            End Get
        End Property

        Friend ReadOnly Property Subreports() As List(Of ReportDocument)
            Get
                Return m_Subreports
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report built into the program: a typed class naming its .rpt resource.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Private m_ResourceName As String = ""

        Public Sub New()
            MyBase.New()
        End Sub

        Public Overridable Property ResourceName() As String
            Get
                Return m_ResourceName
            End Get
            Set(ByVal value As String)
                m_ResourceName = value
            End Set
        End Property

        Friend Overrides ReadOnly Property ReportName() As String
            Get
                If String.IsNullOrEmpty(ResourceName) Then Return MyBase.ReportName
                Return MyBase.ReportName & " (" & ResourceName & ")"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The database side of a report: its tables.
    ''' </summary>
    Public Class Database
        Private ReadOnly m_Tables As New Tables

        Friend Sub New()
        End Sub

        Public ReadOnly Property Tables() As Tables
            Get
                Return m_Tables
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report's tables, in the order they were handed over.
    ''' </summary>
    Public Class Tables
        Implements IEnumerable(Of Table)

        Private ReadOnly m_Items As New List(Of Table)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                Return m_Items(index)
            End Get
        End Property

        Friend Sub SetData(ByVal data As DataTable)
            For Each existing As Table In m_Items
                If String.Equals(existing.Name, data.TableName, StringComparison.OrdinalIgnoreCase) Then
                    existing.Data = data
                    Return
                End If
            Next
            m_Items.Add(New Table(data))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Table) Implements IEnumerable(Of Table).GetEnumerator
            Return m_Items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Items.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' One report table: its rows, where it is read from and its logon.
    ''' </summary>
    Public Class Table
        Private m_LogOnInfo As New TableLogOnInfo
        Private m_Location As String = ""

        Friend Sub New(ByVal data As DataTable)
            Me.Data = data
        End Sub

        Friend Property Data() As DataTable

        Friend ReadOnly Property Name() As String
            Get
                Return Data.TableName
            End Get
        End Property

        Public ReadOnly Property LogOnInfo() As TableLogOnInfo
            Get
                Return m_LogOnInfo
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As TableLogOnInfo)
            m_LogOnInfo = logOnInfo
        End Sub

        Public Property Location() As String
            Get
                Return m_Location
            End Get
            Set(ByVal value As String)
                m_Location = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A band of the report's layout (this stand-in lays nothing out).
    ''' </summary>
    Public Class Section
        Friend Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' The layout side of a report: its sections, made as they are asked for.
    ''' </summary>
    Public Class ReportDefinition
        Private ReadOnly m_Sections As New Sections

        Friend Sub New()
        End Sub

        Public ReadOnly Property Sections() As Sections
            Get
                Return m_Sections
            End Get
        End Property
    End Class

    Public Class Sections
        Private ReadOnly m_Items As New List(Of Section)

        Friend Sub New()
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                While m_Items.Count <= index
                    m_Items.Add(New Section)
                End While
                Return m_Items(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The data side of a report: its parameter fields.
    ''' </summary>
    Public Class DataDefinition
        Private ReadOnly m_ParameterFields As New ParameterFieldDefinitions

        Friend Sub New()
        End Sub

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return m_ParameterFields
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A report's parameter fields, in the order they were first named.
    ''' </summary>
    Public Class ParameterFieldDefinitions
        Private ReadOnly m_Items As New List(Of ParameterFieldDefinition)

        Friend Sub New()
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As IParameterField
            Get
                While m_Items.Count <= index
                    m_Items.Add(New ParameterFieldDefinition(""))
                End While
                Return m_Items(index)
            End Get
        End Property

        Friend Function Field(ByVal name As String) As ParameterFieldDefinition
            For Each existing As ParameterFieldDefinition In m_Items
                If String.Equals(existing.Name, name, StringComparison.OrdinalIgnoreCase) Then Return existing
            Next
            Dim newField As New ParameterFieldDefinition(name)
            m_Items.Add(newField)
            Return newField
        End Function

        Friend ReadOnly Property Fields() As List(Of ParameterFieldDefinition)
            Get
                Return m_Items
            End Get
        End Property
    End Class

    Friend Class ParameterFieldDefinition
        Implements IParameterField

        Friend ReadOnly Name As String
        Friend Value As Object
        Friend HasValue As Boolean

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

End Namespace
