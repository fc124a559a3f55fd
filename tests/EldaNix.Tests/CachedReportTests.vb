''' <summary>
''' Every type in the report library whose name starts with Cached, 25 in all, must act as a factory
''' for its report class. Each one is created and added to one shared Container, which gives it an
''' ISite, and is then asked for a report twice. Both reports must be of the type named by dropping
''' the Cached prefix, for example CachedPRR01_Report gives PRR01_Report. They must be two distinct
''' objects, and each must carry the same site as the component that created it.
''' </summary>
Public Class CachedReportTests

    <Fact>
    Public Sub EachCachedComponentCreatesNewSitedReportsOfItsClass()
        Dim library As Assembly = GetType(PRR01_Report).Assembly
        Dim cachedTypes As Type() = library.GetTypes().Where(Function(t) t.Name.StartsWith("Cached")).ToArray()
        Assert.Equal(25, cachedTypes.Length)
        Using container As New Container()
            For Each cachedType As Type In cachedTypes
                Dim component As ICachedReport = CType(Activator.CreateInstance(cachedType), ICachedReport)
                container.Add(CType(component, IComponent))
                Dim site As ISite = CType(component, IComponent).Site
                Dim first As ReportDocument = component.CreateReport()
                Dim second As ReportDocument = component.CreateReport()
                Dim reportType As Type = library.GetType("EldaNix." & cachedType.Name.Substring("Cached".Length), True)
                Assert.IsType(reportType, first)
                Assert.IsType(reportType, second)
                Assert.NotSame(first, second)
                Assert.Same(site, first.Site)
                Assert.Same(site, second.Site)
            Next
        End Using
    End Sub

End Class
