' Stand-in for the report engine's document and printing types (the engine is not served here):
' a document of pages that hold text, its printer over a PrintDocument, and printing of the pages.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace GrapeCity.ActiveReports.Document.Section

    ''' <summary>One page of a document: the text drawn on it.</summary>
    Public Class Page
        Public Property Text As String = ""

        ''' <summary>Draws the page's text into area (hundredths of an inch).</summary>
        Friend Sub Draw(g As Graphics, area As Rectangle)
            Using textFont As New Font(FontFamily.GenericSansSerif, 12)
                g.DrawString(Text, textFont, Brushes.Black, area)
            End Using
        End Sub
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Document

    ''' <summary>A report document: its pages and the printer they go to.</summary>
    Public Class SectionDocument
        Public ReadOnly Property Printer As New Extensibility.Printing.Printer
        Public ReadOnly Property Pages As New List(Of Section.Page)
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Extensibility.Printing

    ''' <summary>The printer and page settings of a document.</summary>
    Public Class Printer
        Inherits PrintDocument

        Public Property PrinterName As String
            Get
                Return PrinterSettings.PrinterName
            End Get
            Set(value As String)
                PrinterSettings.PrinterName = value
            End Set
        End Property

        ''' <summary>
        ''' The page settings to print and show: a paper size set by kind alone has no dimensions,
        ''' and then a copy with the printer's paper of that kind stands in for it, or the printer's
        ''' default paper when it lists none of that kind (custom papers have no one size).
        ''' </summary>
        Friend Function SizedPageSettings() As PageSettings
            If DefaultPageSettings.PaperSize.Width > 0 AndAlso DefaultPageSettings.PaperSize.Height > 0 Then Return DefaultPageSettings
            Dim sized As PageSettings = DefaultPageSettings.Clone()
            sized.PaperSize = PrinterSettings.DefaultPageSettings.PaperSize
            For Each paper As PaperSize In PrinterSettings.PaperSizes
                If paper.RawKind = DefaultPageSettings.PaperSize.RawKind AndAlso paper.Kind <> PaperKind.Custom Then
                    sized.PaperSize = paper
                    Exit For
                End If
            Next
            Return sized
        End Function
    End Class

End Namespace

Namespace GrapeCity.ActiveReports

    Public Module PrintExtension

        ''' <summary>
        ''' Prints every page, or FromPage to ToPage when the printer's range is SomePages, on the
        ''' document's printer. With showPrintDialog the user chooses first, and Cancel prints
        ''' nothing. The stand-in always prints on the calling thread.
        ''' </summary>
        <Extension()>
        Public Sub Print(document As Document.SectionDocument, showPrintDialog As Boolean, showPrintProgressDialog As Boolean, usePrintingThread As Boolean)
            Dim printer As Extensibility.Printing.Printer = document.Printer
            Dim settings As PrinterSettings = printer.PrinterSettings
            If showPrintDialog Then
                settings.MinimumPage = 1
                settings.MaximumPage = document.Pages.Count
                settings.FromPage = 1
                settings.ToPage = document.Pages.Count
                Using dlg As New PrintDialog
                    dlg.PrinterSettings = settings
                    dlg.AllowSomePages = True
                    If dlg.ShowDialog() <> DialogResult.OK Then Return
                End Using
            End If

            Dim index As Integer = 0
            Dim last As Integer = document.Pages.Count - 1
            If settings.PrintRange = PrintRange.SomePages Then
                index = Math.Max(settings.FromPage, 1) - 1
                last = Math.Min(settings.ToPage, document.Pages.Count) - 1
            End If
            If index > last Then Return

            Dim printPage As PrintPageEventHandler =
                Sub(sender, e)
                    document.Pages(index).Draw(e.Graphics, e.MarginBounds)
                    index += 1
                    e.HasMorePages = index <= last
                End Sub
            Dim ownPageSettings As PageSettings = printer.DefaultPageSettings
            printer.DefaultPageSettings = printer.SizedPageSettings()
            AddHandler printer.PrintPage, printPage
            Try
                printer.PrintController = New StandardPrintController
                If showPrintProgressDialog Then printer.PrintController = New PrintControllerWithStatusDialog(printer.PrintController)
                printer.Print()
            Finally
                RemoveHandler printer.PrintPage, printPage
                printer.DefaultPageSettings = ownPageSettings
            End Try
        End Sub

    End Module

End Namespace
