' Typed wrapper for the PRR17_Report.rpt layout. The resource-name overrides select the embedded
' report that the ReportClass base loads. The read-only accessors then return sections at indices
' 0 to 9 and parameter fields at 0 to 2, each by position. The section accessors use the same
' names and indices as PRR17A_Report, but the parameters differ. Code written for one class cannot
' assume the other's parameter order.
Option Strict Off
Option Explicit On
Public Class PRR17_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Short file name of the report, kept constant because the setter discards input.
            Return "PRR17_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Returns True for every instance, whatever is assigned.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

	Public Overrides Property FullResourceName() As String
		Get
			' Must equal the embedded resource's manifest name for the base class to locate the
			' layout.
			Return "EldaNix.PRR17_Report.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Both attributes keep this accessor, and all later ones, out of the property grid and out of
	''' designer-generated code.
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
	Public ReadOnly Property PageHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Indices 3 to 5 belong to PageHeaderSection2, GroupHeaderSection2 and
			' GroupHeaderSection3. That puts TSection9 at 6, rather than at 3 as in PRR11C_Report.
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(6)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Index 7. TSection11 and TSection8 follow at 8 and 9, closing the ten-section list.
			Return Me.ReportDefinition.Sections(7)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(8)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(9)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BPCODE() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameters are BPCODE, EPCODE and YEAR at 0 to 2. YEAR is last here, while
			' PRR17A_Report and PRR18_Report put it first.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_EPCODE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
		Get
			' Highest index used. A report with fewer than three parameters makes this lookup
			' fail.
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

End Class
