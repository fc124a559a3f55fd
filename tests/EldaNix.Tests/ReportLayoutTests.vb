''' <summary>
''' ReportClasses yields one test case for each ReportClass subclass in the library, passed by class
''' name. The theory creates that class and collects the public instance properties declared on it
''' that are typed Section or IParameterField. Their counts must match the counts read from the
''' embedded layout, which the first ReportDefinition or DataDefinition access loads. Each section
''' accessor's value must have the accessor's own name. A parameter accessor's value drops the
''' Parameter_ prefix, so Parameter_X must give X. Order is not checked, only names and counts.
''' </summary>
Public Class ReportLayoutTests

    Public Shared ReadOnly Property ReportClasses As IEnumerable(Of Object())
        Get
            Return GetType(PRR01_Report).Assembly.GetTypes().
                Where(Function(t) t.IsSubclassOf(GetType(ReportClass))).
                Select(Function(t) New Object() {t.Name})
        End Get
    End Property

    <Theory>
    <MemberData(NameOf(ReportClasses))>
    Public Sub EachAccessorReturnsTheLayoutEntryOfItsName(className As String)
        Dim reportType As Type = GetType(PRR01_Report).Assembly.GetType("EldaNix." & className, True)
        Dim report As ReportClass = CType(Activator.CreateInstance(reportType), ReportClass)
        Dim accessors As PropertyInfo() = reportType.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
        Dim sections As PropertyInfo() = accessors.Where(Function(p) p.PropertyType Is GetType(Section)).ToArray()
        Dim parameters As PropertyInfo() = accessors.Where(Function(p) p.PropertyType Is GetType(IParameterField)).ToArray()

        Assert.Equal(sections.Length, report.ReportDefinition.Sections.Count)
        Assert.Equal(parameters.Length, report.DataDefinition.ParameterFields.Count)
        For Each accessor As PropertyInfo In sections
            Assert.Equal(accessor.Name, CType(accessor.GetValue(report), Section).Name)
        Next
        For Each accessor As PropertyInfo In parameters
            Assert.Equal(accessor.Name.Substring("Parameter_".Length), CType(accessor.GetValue(report), IParameterField).Name)
        Next
    End Sub

End Class
