' Wraps a Crystal Reports layout as a typed report class. The ReportClass base loads the layout
' from the embedded resource named by the resource properties. The read-only accessors then hand
' out that layout's sections and parameter fields by fixed position, so callers can fill in
' parameter values and adjust sections without looking them up by name.
Option Strict Off
Option Explicit On

Public Class YK1P06P
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' The setter ignores assigned values, so this name stays fixed at runtime.
            Return "YK1P06P.rpt"
        End Get
        Set
            '今のところ処理なし(設定しても内容は変わらない)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always reports True; the setter ignores assignment, like the other overrides here.
            Return True
        End Get
        Set
            '今のところ処理なし
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified form of the report file name, YK1P06 plus YK1P06P.rpt. It must
            ' match how the .rpt is embedded in the assembly, or the layout cannot be found.
            Return "YK1P06.YK1P06P.rpt"
        End Get
        Set
            '今のところ処理なし(Setしても何もかわらない)
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid and from designer serialization, so the section and parameter
    ''' accessors are reachable only from code.
    ''' </summary>
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are zero-based, so Section1 maps to index 0 and Section5 to index 4.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Parameter_年() As CrystalDecisions.Shared.IParameterField
        Get
            ' Looks the field up by position, not by name, so the order of parameters in the
            ' layout must match these accessors. Reordering them there would bind this property to
            ' a different parameter.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_月() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
     Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Parameter_作成日() As CrystalDecisions.Shared.IParameterField
        Get
            ' Third parameter, at index 2; the same position rule applies.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


End Class
