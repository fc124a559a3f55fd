' Stand-in for the report engine: not the real renderer. It only reads a report's embedded layout,
' a plain text file with one entry a line in index order ("Section <name>", then
' "Parameter <name>"), and hands out its sections and parameter fields by position.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' In this stub the class has no members beyond those of Component, while the library's
    ''' ReportDocument offers Load, export and parameter-setting methods.
    ''' </summary>
    Public Class ReportDocument
        Inherits Component
    End Class

    Public MustInherit Class ReportClass
        Inherits ReportDocument

        Private _reportDefinition As ReportDefinition
        Private _dataDefinition As DataDefinition

        Public MustOverride Property ResourceName As String
        Public MustOverride Property NewGenerator As Boolean
        Public MustOverride Property FullResourceName As String

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Load()
                Return _reportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Load()
                Return _dataDefinition
            End Get
        End Property

        Private Sub Load()
            If _reportDefinition IsNot Nothing Then Return
            Dim stream As Stream = Me.GetType().Assembly.GetManifestResourceStream(FullResourceName)
            If stream Is Nothing Then
                Throw New FileNotFoundException("Report layout not embedded: " & FullResourceName, FullResourceName)
            End If
            Dim sections As New List(Of Section)
            Dim parameters As New List(Of IParameterField)
            Using reader As New StreamReader(stream)
                Dim line As String = reader.ReadLine()
                While line IsNot Nothing
                    Dim entry As String() = line.Split(" "c, 2)
                    Select Case entry(0)
                        Case "Section" : sections.Add(New Section(entry(1)))
                        Case "Parameter" : parameters.Add(New ParameterField(entry(1)))
                        Case Else : Throw New InvalidDataException(FullResourceName & ": unknown entry " & line)
                    End Select
                    line = reader.ReadLine()
                End While
            End Using
            _dataDefinition = New DataDefinition(parameters.AsReadOnly())
            _reportDefinition = New ReportDefinition(sections.AsReadOnly())
        End Sub

        Private Class ParameterField
            Implements IParameterField

            Public Sub New(name As String)
                Me.Name = name
            End Sub

            Public ReadOnly Property Name As String Implements IParameterField.Name
        End Class
    End Class

    Public Class ReportDefinition
        Friend Sub New(sections As ReadOnlyCollection(Of Section))
            Me.Sections = sections
        End Sub

        Public ReadOnly Property Sections As ReadOnlyCollection(Of Section)
    End Class

    Public Class DataDefinition
        Friend Sub New(parameterFields As ReadOnlyCollection(Of IParameterField))
            Me.ParameterFields = parameterFields
        End Sub

        Public ReadOnly Property ParameterFields As ReadOnlyCollection(Of IParameterField)
    End Class

    Public Class Section
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace

Namespace CrystalDecisions.Shared

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

    ''' <summary>
    ''' This is empty here, whereas the library's ExportOptions carries export format and
    ''' destination settings.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(request As RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(1)
    End Class

End Namespace
