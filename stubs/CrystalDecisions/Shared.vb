' Plain stand-in for the Crystal Reports renderer, which can't be had here: the shared classes the report
' parts use. The log-on classes only hold what is set in them.

Namespace CrystalDecisions.Shared

    Public Class TableLogOnInfo

        Private ReadOnly mConnectionInfo As New ConnectionInfo

        Public ReadOnly Property ConnectionInfo As ConnectionInfo
            Get
                Return mConnectionInfo
            End Get
        End Property

    End Class

    Public Class ConnectionInfo
        Public Property DatabaseName As String = ""
        Public Property ServerName As String = ""
        Public Property UserID As String = ""
        Public Property Password As String = ""
    End Class

    ' Declared by YK1P06, not used.
    Public Class ParameterValues
    End Class

    ' Declared by YK1P06, not used.
    Public Class ParameterDiscreteValue
    End Class

    Public Interface IParameterField
    End Interface

    Public Class RequestContext
    End Class

    ' Named only in CachedYK1P06P's ToolboxBitmap attribute.
    Public Class ExportOptions
    End Class

End Namespace
