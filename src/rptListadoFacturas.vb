' Gives typed access to the rptListadoFacturas layout, which ReportClass loads from the embedded
' resource named by FullResourceName. Five section properties and six parameter properties read
' fixed positions in the loaded definition. They therefore depend on the .rpt keeping its current
' order. A reorder in the layout makes them return the wrong object, and a removal pushes the
' higher indexes out of range.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel


Public Class rptListadoFacturas
    Inherits ReportClass
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Overrides Property ResourceName() As String
        Get
            ' Layout file name, constant regardless of any assignment.
            Return "rptListadoFacturas.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true, and the setter discards the value.
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property FullResourceName() As String
        Get
            ' Manifest resource name: the namespace prefix plus the file name. It must match how
            ' the .rpt is embedded, or the layout cannot be found.
            Return "MilaLia.rptListadoFacturas.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Kept out of the property grid and designer serialization because each read comes straight
    ''' from the loaded definition. Section1 to Section5 map to indexes 0 to 4.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    ''' <summary>
    ''' First of six parameter accessors, indexes 0 to 5, in the order the layout declares them.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_prmNombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_prmCifEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_prmFechaDesde() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 2, followed by the other bound at index 3. A swap of the two in the layout
            ' would silently swap these properties.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_prmFechaHasta() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_prmEjercicio() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_img() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 5 is the last position used here. Adding a parameter after it needs a new
            ' accessor at index 6.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
    
End Class
