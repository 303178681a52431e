' Plain stand-in for the Crystal Reports renderer, which can't be had here: the report engine classes the
' report parts use. Load only keeps the file name, SetParameterValue keeps the values, PrintToPrinter
' prints nothing. A report job's result is the work table it fills.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private mFileName As String = ""
        Private ReadOnly mDatabase As New Database
        Private ReadOnly mParameterValues As New Dictionary(Of String, Object)

        ''' <summary>
        ''' Load only records the name, unlike Crystal, whose Load opens the report file and raises
        ''' an error when it is missing or unreadable.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            mFileName = filename
        End Sub

        Public ReadOnly Property Database As Database
            Get
                Return mDatabase
            End Get
        End Property

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            mParameterValues(name) = val
        End Sub

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            ' Nothing to render here.
        End Sub

        ''' <summary>
        ''' Only the name is cleared; the parameter values and tables stay. Crystal's Close releases
        ''' the loaded report.
        ''' </summary>
        Public Sub Close()
            mFileName = ""
        End Sub

    End Class

    Public Class Database

        Private ReadOnly mTables As New Tables

        Public ReadOnly Property Tables As Tables
            Get
                Return mTables
            End Get
        End Property

    End Class

    Public Class Tables

        Private ReadOnly mItems As New List(Of Table)

        ' A table is kept at each index asked for.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                ' Unlike Crystal, an index past the end does not throw here; the list grows with
                ' empty tables up to that index. A negative index still throws.
                Do While mItems.Count <= index
                    mItems.Add(New Table)
                Loop
                Return mItems(index)
            End Get
        End Property

    End Class

    Public Class Table

        Private mLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo

        Public ReadOnly Property LogOnInfo As CrystalDecisions.Shared.TableLogOnInfo
            Get
                Return mLogOnInfo
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal logonInfo As CrystalDecisions.Shared.TableLogOnInfo)
            mLogOnInfo = logonInfo
        End Sub

    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Private mResourceName As String = ""
        Private mNewGenerator As Boolean
        Private mFullResourceName As String = ""
        Private ReadOnly mReportDefinition As New ReportDefinition
        Private ReadOnly mDataDefinition As New DataDefinition

        Public Overridable Property ResourceName As String
            Get
                Return mResourceName
            End Get
            Set(ByVal value As String)
                mResourceName = value
            End Set
        End Property

        Public Overridable Property NewGenerator As Boolean
            Get
                Return mNewGenerator
            End Get
            Set(ByVal value As Boolean)
                mNewGenerator = value
            End Set
        End Property

        Public Overridable Property FullResourceName As String
            Get
                Return mFullResourceName
            End Get
            Set(ByVal value As String)
                mFullResourceName = value
            End Set
        End Property

        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

    End Class

    Public Class ReportDefinition

        Private ReadOnly mSections As New Sections

        Public ReadOnly Property Sections As Sections
            Get
                Return mSections
            End Get
        End Property

    End Class

    Public Class Sections

        Private ReadOnly mItems As New List(Of Section)

        ' A section is kept at each index asked for.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Do While mItems.Count <= index
                    mItems.Add(New Section)
                Loop
                Return mItems(index)
            End Get
        End Property

    End Class

    Public Class Section
    End Class

    Public Class DataDefinition

        Private ReadOnly mParameterFields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return mParameterFields
            End Get
        End Property

    End Class

    Public Class ParameterFieldDefinitions

        Private ReadOnly mItems As New List(Of ParameterFieldDefinition)

        ' A parameter field is kept at each index asked for.
        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Do While mItems.Count <= index
                    mItems.Add(New ParameterFieldDefinition)
                Loop
                Return mItems(index)
            End Get
        End Property

    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField
    End Class

End Namespace
