' Typed front for the PRR18_Report.rpt layout, which the ReportClass base loads from the embedded
' resource named by ResourceName and FullResourceName. Twelve section accessors cover indices 0 to
' 11 and four parameter accessors cover 0 to 3, each fetched by position. Section names do not
' follow index order; for example, DetailSection3 sits after DetailSection5. Only the numbers
' decide which section a property returns, and they must track the order of sections inside the
' .rpt.
Option Strict Off
Option Explicit On
Public Class PRR18_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Fixed file name. Assignments are ignored, so this class always points at one report.
            Return "PRR18_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Constant True regardless of what callers assign.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

	Public Overrides Property FullResourceName() As String
		Get
			' Qualified manifest name of the embedded .rpt. If the build embeds it under another
			' name, the base class cannot find the layout.
			Return "EldaNix.PRR18_Report.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Both attributes hide the accessor from the property grid and from designer serialization.
	''' All accessors below carry them too.
	''' </summary>
	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection7() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' A single group header sits at index 3, where PRR17_Report has its header sections.
			' As a result, TSection9 comes at 4.
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Four detail sections occupy 5 to 8 in the order DetailSection2, DetailSection4,
			' DetailSection5, DetailSection3. The order follows the report file, not the numeric
			' suffixes.
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(7)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(8)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Index 9. With this footer and the four detail sections the list reaches twelve
			' entries, which puts TSection11 at 10 and TSection8 at 11.
			Return Me.ReportDefinition.Sections(9)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(10)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(11)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameters run YEAR, BPCODE, EPCODE, OPTION1 at 0 to 3. BPCODE is therefore index 1
			' here but index 0 in PRR17_Report.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_OPTION1() As CrystalDecisions.Shared.IParameterField
		Get
			' Highest parameter index. The lookup fails if the definition holds fewer than four
			' parameters.
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property

End Class
