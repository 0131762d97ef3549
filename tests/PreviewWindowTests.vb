Imports AS_ActiveReports2014
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Viewer.Win

Public Class PreviewWindowTests

    ''' <summary>
    ''' Each page's text Report page n is what the print test later finds in the PDF.
    ''' </summary>
    Private Shared Function Report(pages As Integer) As SectionDocument
        Dim doc As New SectionDocument
        For i As Integer = 1 To pages
            doc.Pages.Add(New Page With {.Text = "Report page " & i})
        Next
        Return doc
    End Function

    ''' <summary>
    ''' The preview's viewer control, found by name anywhere inside the form.
    ''' </summary>
    Private Shared Function Viewer(preview As Form) As Viewer
        Return Find(Of Viewer)(preview, "arv_プレビュー")
    End Function

    <Fact>
    Public Sub ShowPreViewShowsThePagesWithItsOwnButtons()
        Dim doc As SectionDocument = Report(2)
        Dim preview As New PreviewWindow With {.Document = doc}
        Ui.Drive(AddressOf preview.ShowPreView,
                 ("印刷プレビュー", Sub(f)
                                  Assert.Same(doc, Viewer(f).Document)
                                  ' -2 is the viewer's fit-whole-page zoom, and item 2, the
                                  ' viewer's own print button, is hidden; the window adds its
                                  ' print and close items after it at 3 and 4.
                                  Assert.Equal(-2, Viewer(f).ReportViewer.Zoom)
                                  Dim items As ToolStripItemCollection = Viewer(f).Toolbar.ToolStrip.Items
                                  Assert.False(items(2).Visible)
                                  Assert.Equal({"印刷　(F8)", "閉じる　(F12)"}, items.Cast(Of ToolStripItem).Skip(3).Select(Function(i) i.Text))
                                  ' Item 4 is close; clicking it ends ShowPreView so Ui.Drive
                                  ' returns.
                                  items(4).PerformClick()
                              End Sub))
        preview.Dispose()
    End Sub

    <Fact>
    Public Sub F12ClosesThePreviewAndDisposeEndsIt()
        Dim preview As New PreviewWindow With {.Document = Report(1)}
        Ui.Drive(AddressOf preview.ShowPreView, ("印刷プレビュー", Sub(f) Type(f, "F12")))
        preview.Dispose()
        Assert.Throws(Of ObjectDisposedException)(AddressOf preview.ShowPreView)
    End Sub

    <Fact>
    Public Sub NoReportDocumentIsRefusedAndTheEarlierOneKept()
        Dim doc As SectionDocument = Report(1)
        Dim preview As New PreviewWindow
        Dim messages As New List(Of String)
        ' Document takes any object: a value that is not a SectionDocument raises an error message
        ' box and leaves the document set before, so the preview still shows doc.
        Ui.Drive(Sub()
                     preview.Document = doc
                     preview.Document = "text"
                     preview.Document = New Xml.XmlDocument
                     preview.ShowPreView()
                 End Sub,
                 ("エラー - CRMソフトウェア", Answer(messages)),
                 ("エラー - CRMソフトウェア", Answer(messages)),
                 ("印刷プレビュー", Sub(f)
                                  Assert.Same(doc, Viewer(f).Document)
                                  Type(f, "F12")
                              End Sub))
        preview.Dispose()
        ' The String message has its type name alone on the second line; the XmlDocument one names
        ' it after a colon and runs past 40 characters.
        Assert.Equal("有効なドキュメントが指定されていません" & vbCrLf & "String", messages(0))
        Assert.StartsWith("有効なドキュメントが指定されていません：XmlDocument" & vbCrLf, messages(1))
        Assert.True(messages(1).Length > 40)
    End Sub

    <Fact>
    Public Sub PrintSendsThePagesAfterThePrintDialog()
        Dim preview As New PreviewWindow With {.Document = Report(3)}
        ' Files already in the PDF output folder under the user's profile are left out of the
        ' count.
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        IO.Directory.CreateDirectory(folder)
        Dim before As String() = IO.Directory.GetFiles(folder)
        Ui.Drive(AddressOf preview.ShowPreView,
                 ("印刷プレビュー", Sub(f) Type(f, "F8")),
                 ("Print", Sub(d) Click(d, "Cancel")),
                 ("印刷プレビュー", Sub(f) Viewer(f).Toolbar.ToolStrip.Items(3).PerformClick()),
                 ("Print", Sub(d) Click(d, "OK")),
                 ("印刷プレビュー", Sub(f) Type(f, "F12")))
        preview.Dispose()

        Dim printed As String() = {}
        ' Polls up to 60 times 0.5 seconds, 30 in all, for the first new file.
        For wait As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            printed = IO.Directory.GetFiles(folder).Except(before).ToArray
            If printed.Length > 0 Then Exit For
        Next
        ' Two more seconds give any second job time to show up, so Assert.Single would catch a
        ' print from the cancelled dialog.
        Threading.Thread.Sleep(2000)
        printed = IO.Directory.GetFiles(folder).Except(before).ToArray
        Assert.Single(printed)
        Assert.Contains("Pages:           3", Run("pdfinfo", printed(0)))
        ' With - as the output file, pdftotext writes the text to standard output, which Run
        ' returns.
        Dim text As String = Run("pdftotext", printed(0) & " -")
        Assert.True({"Report page 1", "Report page 2", "Report page 3"}.All(Function(t) text.Contains(t)), text)
    End Sub

    Private Shared Function Run(command As String, arguments As String) As String
        Dim info As New ProcessStartInfo(command, arguments) With {.RedirectStandardOutput = True, .UseShellExecute = False}
        Using p As Process = Process.Start(info)
            Return p.StandardOutput.ReadToEnd
        End Using
    End Function

End Class
