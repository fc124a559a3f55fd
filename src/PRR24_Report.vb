' Typed Crystal Reports class for PRR24_Report.rpt, built through CachedPRR24_Report.CreateReport.
' ReportClass works from the embedded resource named by FullResourceName, and the read-only
' properties give positional access to seven sections and five parameter fields. Because every
' getter uses a fixed index, the class and the .rpt must change together.
Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class PRR24_Report
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Bare file name of the resource; FullResourceName below is the same name with a dotted
    ''' prefix.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PRR24_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns True whatever is assigned, since the setter is empty.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Keep this string in step with ResourceName: both end in PRR24_Report.rpt and differ only by
    ''' the prefix.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "EldaNix.PRR24_Report.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are read by zero-based position, 0 to 6, with no lookup by name, so the .rpt must
    ''' keep this exact order. The attributes keep each property out of the property grid and out of
    ''' designer-generated code.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Each read goes back to ReportDefinition, so these properties hold no state of their
            ' own.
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

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' DetailSection2 at 4 is the only section missing from PRR22_Report and PRR23_Report. It moves
    ''' TSection11 to 5 and TSection8 to 6.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    ''' <summary>
    ''' Parameters are read by position 0 to 4. The first two match PRR22_Report and PRR23_Report,
    ''' and positions 2 to 4 carry BPCODE, EPCODE and MD_NAME, which PRR21B_Report keeps at 1 to 3.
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
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' BPCODE and EPCODE are adjacent, at 2 and 3; moving either in the .rpt parameter list changes
    ''' which field these two properties return.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' MD_NAME at 4 is the last index used, so the definition needs at least five parameter fields.
    ''' </summary>
    <System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MD_NAME() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class
