' STAND-IN for the Crystal Reports ActiveX control (Crystal.CrystalReport): a report renderer is
' not rebuilt. It holds the members the forms set and, when Action is set, says which report file
' it would show or print and where. It reads no data.
Namespace Global.Crystal

    Public Enum DestinationConstants
        crptToWindow = 0
        crptToPrinter = 1
    End Enum

    Public Enum WindowStateConstants
        crptNormal = 0
        crptMaximized = 2
    End Enum

    Public Class CrystalReport
        Public Property ReportFileName As String
        Public Property Destination As DestinationConstants
        Public Property WindowState As WindowStateConstants
        Public Property WindowShowPrintSetupBtn As Boolean
        Public Property WindowShowRefreshBtn As Boolean
        Public Property WindowShowPrintBtn As Boolean
        Public Property WindowShowExportBtn As Boolean
        Public Property DiscardSavedData As Boolean
        Public Property ProgressDialog As Boolean

        Public Property Action As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)
                MsgBox("Relatório " & ReportFileName & " -> " & If(Destination = DestinationConstants.crptToPrinter, "Impressora", "Janela"),
                       MsgBoxStyle.Information, "Crystal Reports")
            End Set
        End Property
    End Class

    Public Class CrystalReportClass
        Inherits CrystalReport
    End Class
End Namespace
