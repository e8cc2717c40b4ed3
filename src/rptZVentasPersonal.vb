' Turns an embedded Crystal Reports layout into a typed report class and adds a component that
' supplies new instances of it for report caching. rptZVentasPersonal tells the engine which
' resource to load and exposes five sections and ten parameter fields by fixed zero-based
' position, giving callers named properties for setting parameters. CachedrptZVentasPersonal
' implements ICachedReport: CreateReport builds a new report on each call, while the other members
' report caching settings fixed in their getters.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Public Class rptZVentasPersonal
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Name of the embedded layout. Writes reach an empty setter and change nothing.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptZVentasPersonal.rpt"
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' Always True for the base class, whatever is assigned.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Resource name the layout is loaded under: the root namespace, a dot, then ResourceName. Keep
    ''' both strings in step if the .rpt file is renamed.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "MilaLia.rptZVentasPersonal.rpt"
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep the section out of the property grid and out of designer-serialized
    ''' code, since it only reads the loaded layout.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Names count from 1 and the collection from 0, so Section3, for example, reads index
            ' 2.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' The parameter accessors depend on position alone: index 0 must be the layout's first
    ''' parameter, index 1 its second, and so on through index 9.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmNombreComercial() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmNombre() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmDireccion() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmContacto() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmCif() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmfecha() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmTotal() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmEfectivo() As CrystalDecisions.Shared.IParameterField
        Get
            ' prmEfectivo, prmTarjeta and prmPoblacion take indexes 7, 8 and 9, after prmTotal at
            ' 6.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmTarjeta() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_prmPoblacion() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 9 is the tenth and final parameter exposed.
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox icon is taken from the report.bmp resource in the assembly that declares
''' ExportOptions.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedrptZVentasPersonal
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Fixed True, marking reports from CreateReport as cacheable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Fixed False, so cached reports do not share database logon information.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns the library's default cache timeout; the setter ignores new values.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As System.TimeSpan)
        End Set
    End Property

    ''' <summary>
    ''' Every call constructs a separate report, and this component holds no reference to any of
    ''' them.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptZVentasPersonal = New rptZVentasPersonal()
        ' Copies the component's site onto the report. If the component is unsited, the report's
        ' site is Nothing.
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' The request is not inspected. Nothing is returned, so no customized key is offered for this
    ''' report.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
