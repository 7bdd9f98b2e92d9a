' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' its WPF viewer. Showing pages on screen, the printer dialog and printing need a renderer and a
' device, which are not rebuilt: the control draws nothing, SetPrinter answers True (the
' stand-in's one printer, chosen without a dialog) and PrintOut prints nothing. SaveAs writes the
' pages, their lines and text boxes too, as an .xlsx workbook, whatever SaveKind says, since the
' component's own .rtp format cannot be had; a failed save throws to the caller.
Imports System.Windows

Namespace Wpf
    Public Enum SaveKind
        Rtp
    End Enum

    ''' <summary>Printer settings of the viewer; kept as values.</summary>
    Public Class Printer
        Public Property CopyCount As Integer
        Public Property Duplexing As System.Printing.Duplexing
        Public Property JobPages As Integer
    End Class

    Public Class ViewerControl
        Inherits Controls.Control

        Public Event [Error] As EventHandler(Of ReportErrorEventArgs)

        Public Property Document As Document
        Public Property Owner As Window
        Public ReadOnly Property Printer As New Printer()
        Public Property ErrorMessage As String
        Public Property SaveKind As SaveKind
        Public Property SaveFileName As String
        Public Property PrintDocumentName As String
        Public Property ProgressDescription As String()
        Public Property ReleaseExcelTask As ReleaseExcelTask
        Public Property ShowProgressDialog As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowSaveButton As Boolean
        Public Property ShowPrevButton As Boolean
        Public Property ShowNextButton As Boolean
        Public Property ShowZoomButton As Boolean
        Public Property ShowInvalidArea As Boolean
        Public Property ShowMarginArea As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property ViewPage As Integer
        Public Property ViewZoom As Integer

        Public Function SetPrinter(ByVal showDialog As Boolean, ByVal printerName As String) As Boolean
            Return True
        End Function

        Public Sub PrintOut()
        End Sub

        ''' <summary>Writes the pages of Document, with their shapes, to path as an .xlsx workbook; throws when it cannot.</summary>
        Public Sub SaveAs(ByVal path As String)
            Document.Book.SaveAs(path)
            Shape.Draw(path, Document)
        End Sub
    End Class
End Namespace
