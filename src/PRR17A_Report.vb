' Gives typed access to the PRR17A_Report.rpt layout. The resource-name overrides tell the
' ReportClass base which embedded report to load. The read-only accessors then return its sections
' and parameter fields by position: ten sections at indices 0 to 9 and four parameters at 0 to 3.
' Every accessor uses a fixed index rather than a name, so the order inside the .rpt must stay as
' these numbers expect. Inserting or removing a section in the designer shifts every later
' accessor onto a different object.
Option Strict Off
Option Explicit On
Public Class PRR17A_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Constant short resource name. Assignments are discarded, so callers cannot repoint
            ' this class at another file.
            Return "PRR17A_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Fixed at True with writes ignored, so every instance reports the same generator
            ' setting to the base class.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

	Public Overrides Property FullResourceName() As String
		Get
			' Qualified embedded resource name. Renaming or moving the .rpt in the project
			' requires this string to change to match.
			Return "EldaNix.PRR17A_Report.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Hidden from the property grid and from designer serialization, like every accessor after it,
	''' so form code never stores these derived values.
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
			' From index 3 this layout departs from PRR11C_Report. PageHeaderSection2,
			' GroupHeaderSection2 and GroupHeaderSection3 occupy 3 to 5, which pushes TSection9 to
			' 6, TSection11 to 8 and TSection8 to 9.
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
			' Index 7 lies between TSection9 at 6 and TSection11 at 8, matching the report's
			' section order.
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
	Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameters run YEAR, PAY_DATE, PAY_TYPE, PCODE at 0 to 3. Code that sets values
			' through these properties relies on that order staying as it is in the .rpt.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_PAY_DATE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_PAY_TYPE() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_PCODE() As CrystalDecisions.Shared.IParameterField
		Get
			' Highest parameter index. A definition with fewer than four parameters makes this
			' lookup fail.
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property

End Class
