Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

''' <summary>
''' Typed wrapper over CRT_Qoutation_BRITISH.rpt. It has eight plain sections, no groups and no
''' parameters.
''' </summary>
Public Class CRT_Qoutation_BRITISH
    Inherits ReportClass
    
    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name exactly, including its spelling. Assignments are
            ' ignored.
            Return "CRT_Qoutation_BRITISH.rpt"
        End Get
        Set
        End Set
    End Property
    
    '''<summary>
    '''Returns the section named Section1 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As Section
        Get
            ' Each section number is its index plus one, for example Section1 at 0 and Section8 at
            ' 7. A section added in the designer breaks that pattern for every later accessor.
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section2 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section3 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section3() As Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section4 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section4() As Section
        Get
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section5 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section6 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section6() As Section
        Get
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section7 in the report.
    '''</summary>
    <Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section7() As Section
        Get
            Return MyBase.ReportDefinition.Sections(6)
        End Get
    End Property
    
    '''<summary>
    '''Returns the section named Section8 in the report.
    '''</summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)> _
    Public ReadOnly Property Section8() As Section
        Get
            Return MyBase.ReportDefinition.Sections(7)
        End Get
    End Property
End Class
