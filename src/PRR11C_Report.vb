' Binds the PRR11C_Report.rpt layout to a typed ReportClass. The resource-name overrides tell the
' base class which embedded report to load. The read-only accessors then reach into the loaded
' definition by position. Every accessor indexes Sections or ParameterFields with a fixed number,
' so the numbers must follow the order inside the .rpt file. If that file gains, drops or reorders
' sections or parameters, these properties return the wrong object or fail.
Option Strict Off
Option Explicit On
Public Class PRR11C_Report
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Constant value; together with FullResourceName it picks which embedded report file
            ' the base class loads.
            Return "PRR11C_Report.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

	Public Overrides Property FullResourceName() As String
		Get
			' Must match the manifest name under which the .rpt is embedded in the assembly, or
			' the layout cannot be found.
			Return "EldaNix.PRR11C_Report.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Both attributes hide these accessors from the property grid and keep the designer from
	''' writing them into generated code. Every accessor below carries the same pair.
	''' </summary>
	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection10() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Six sections here, at indices 0 to 5, with TSection9 at 3. Other report classes in
			' this set place TSection9 elsewhere, so indices are not shared between them.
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
	Public ReadOnly Property TSection9() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection11() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property TSection8() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(5)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_MONTH() As CrystalDecisions.Shared.IParameterField
		Get
			' Positional lookup: MONTH is parameter 0 and YEAR is parameter 1. PRR17A_Report keeps
			' YEAR at 0, so same-named properties are not interchangeable across classes.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<System.ComponentModel.BrowsableAttribute(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_YEAR() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

End Class
