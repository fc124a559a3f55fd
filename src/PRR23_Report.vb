' Typed Crystal Reports class for PRR23_Report.rpt. It inherits ReportClass, fixes the resource
' names as constants, and maps six sections and two parameter fields to properties by index.
' Instances are created by CachedPRR23_Report.CreateReport.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class PRR23_Report
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Bare .rpt file name. The empty setter means the name cannot be redirected at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PRR23_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' True is returned whatever was assigned, because the setter keeps nothing.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Must stay equal to the EldaNix namespace plus the .rpt file name. Rename all three
            ' together.
            Return "EldaNix.PRR23_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each section property reads ReportDefinition.Sections at a fixed position from 0 to 5, so a
    ''' reordered or extended .rpt silently changes what these return. The attribute pair hides the
    ''' property in the designer and excludes it from generated code.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' TSection9 at 3 is the last section before TSection11 and TSection8. In PRR24_Report and
    ''' PRR25_Report, a DetailSection2 comes between them.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    ''' <summary>
    ''' The two parameters are read by position, PAY_DATE at 0 and THA_ENG at 1, the same layout as
    ''' PRR22_Report.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PAY_DATE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_THA_ENG() As CrystalDecisions.Shared.IParameterField
        Get
            ' THA_ENG needs a second parameter in the definition; with only one, index 1 does not
            ' exist.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

End Class
