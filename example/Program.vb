Imports AS_ActiveReports2014
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' 呼び元プログラムの例：ページ設定を読み込んで編集・保存し、その設定でレポートをプレビュー・印刷する
''' </summary>
Module Program

    Sub Main()
        ' Three pages of text give the preview something to show and page through.
        Dim doc As New SectionDocument
        For i As Integer = 1 To 3
            doc.Pages.Add(New Page With {.Text = "Example report" & vbCrLf & "Page " & i & " of 3"})
        Next

        'ページ設定（PrintSetting.xml はプログラムのフォルダ）
        Dim margin As New MarginSettingWindow
        ' ReportID picks the row of PrintSetting.xml in FilePath; both must be set before Load,
        ' which reads that row, and Show lets the user change it.
        margin.ReportID = "Example"
        margin.FilePath = AppDomain.CurrentDomain.BaseDirectory
        margin.AllowPaper = True
        margin.AllowOrientation = True
        margin.Load()
        margin.Show()
        ' Copied after Show so the page setup's choices reach preview and print.
        doc.Printer.DefaultPageSettings = margin.PageSetting
        doc.Printer.PrinterName = margin.PageSetting.PrinterSettings.PrinterName

        'プレビュー（印刷 F8、閉じる F12）
        Dim preview As New PreviewWindow
        preview.Document = doc
        preview.ShowPreView()

        preview.Dispose()
        margin.Dispose()
    End Sub

End Module
