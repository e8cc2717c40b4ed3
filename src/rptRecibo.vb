Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the embedded Crystal Reports layout for the receipt of a part charged in a split bill.
''' </summary>
Public Class rptRecibo
    Inherits ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "rptRecibo.rpt"
        End Get
        Set(value As String)
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "MilaLia.rptRecibo.rpt"
        End Get
        Set(value As String)
        End Set
    End Property
End Class
