' Does a report viewer's part: opens the report or Cached* component named on the command line
' and prints what each of the report's section and parameter accessors gives.
Module Program

    Function Main(args As String()) As Integer
        ' Exactly one argument is required, and it is looked up as EldaNix.<name> in the assembly
        ' holding PRR01_Report; an unknown name yields Nothing, which leads to the usage message.
        Dim type As Type = If(args.Length = 1, GetType(EldaNix.PRR01_Report).Assembly.GetType("EldaNix." & args(0)), Nothing)
        If type Is Nothing Then
            Console.Error.WriteLine("usage: dotnet run --project example -- <report or Cached* class name>")
            Return 1
        End If

        Dim report As ReportDocument
        Using container As New Container()
            ' A cached component is added to the container before CreateReport is called, so it
            ' already has a site when it makes the report.
            If GetType(ICachedReport).IsAssignableFrom(type) Then
                Dim cached As ICachedReport = CType(Activator.CreateInstance(type), ICachedReport)
                container.Add(CType(cached, IComponent))
                report = cached.CreateReport()
            Else
                ' A type that is neither a cached component nor a ReportDocument fails this cast.
                report = CType(Activator.CreateInstance(type), ReportDocument)
            End If

            Console.WriteLine(report.GetType().Name)
            ' DeclaredOnly leaves out inherited members such as ReportDefinition. The sort by
            ' metadata token keeps the order from depending on GetProperties. The lazy query runs
            ' again for each loop below.
            Dim accessors = report.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).OrderBy(Function(p) p.MetadataToken)
            For Each accessor As PropertyInfo In accessors.Where(Function(p) p.PropertyType Is GetType(Section))
                Console.WriteLine("  " & accessor.Name & ": " & CType(accessor.GetValue(report), Section).Name)
            Next
            For Each accessor As PropertyInfo In accessors.Where(Function(p) p.PropertyType Is GetType(IParameterField))
                Console.WriteLine("  " & accessor.Name & ": " & CType(accessor.GetValue(report), IParameterField).Name)
            Next
        End Using
        ' The exit code is 1 for a bad argument and 0 otherwise.
        Return 0
    End Function

End Module
