Imports System.Drawing.Printing
Imports AS_ActiveReports2014

''' <summary>
''' xUnit makes a new instance for each test, so each test gets its own empty temporary folder and
''' starts with no PrintSetting.xml.
''' </summary>
Public Class MarginSettingWindowTests

    ''' <summary>
    ''' Ends in a slash because File joins the name by plain concatenation.
    ''' </summary>
    Private ReadOnly m_Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName()) & "/"

    Public Sub New()
        IO.Directory.CreateDirectory(m_Folder)
    End Sub

    Private Function Window(reportID As String) As MarginSettingWindow
        Return New MarginSettingWindow With {.ReportID = reportID, .FilePath = m_Folder}
    End Function

    Private Function File() As String
        Return m_Folder & "PrintSetting.xml"
    End Function

    ''' <summary>The saved rows by ReportID.</summary>
    Private Function Rows() As Dictionary(Of String, DataRow)
        Dim ds As New DataSet
        ds.ReadXml(File())
        ' ToDictionary throws on a repeated ReportID, so reading the rows also checks that each
        ' report has one row.
        Return ds.Tables(0).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("ReportID")))
    End Function

    ''' <summary>
    ''' Shows the page setup, lets edit act on it, then OK with zero margins: on Mono the printable
    ''' area is empty, so only zero margins pass the dialog's check (see ../shared/NOTES.md).
    ''' </summary>
    Private Sub ShowAndOK(w As MarginSettingWindow, Optional edit As Action(Of Form) = Nothing)
        Ui.Drive(AddressOf w.Show,
                 ("ページ設定", Sub(f)
                              If edit IsNot Nothing Then edit(f)
                              For Each box As String In {"txtLeft", "txtRight", "txtTop", "txtBottm"}
                                  Find(Of TextBox)(f, box).Text = "0"
                              Next
                              Click(f, "OK")
                          End Sub))
    End Sub

    <Fact>
    Public Sub LoadReadsTheSavedRow()
        ' Checking rbtnWidth saves LandScape 0 and loads as Landscape False, and Legal is picked
        ' by its PaperKind value.
        ShowAndOK(Window("R1"), Sub(f)
                                    Find(Of RadioButton)(f, "rbtnWidth").Checked = True
                                    Find(Of ComboBox)(f, "cmbPaperSize").SelectedItem = Find(Of ComboBox)(f, "cmbPaperSize").Items.Cast(Of ListItem).First(Function(i) i.Value = PaperKind.Legal)
                                End Sub)
        Dim ds As New DataSet
        ds.ReadXml(File())
        ' Edited in the file itself: the stored margins are ten times the Margins values, so Left
        ' 2500 loads as 250 and Bottom 400 as 40, and PrinterName goes to PrinterSettings.
        ds.Tables(0).Rows(0)("Left") = 2500
        ds.Tables(0).Rows(0)("Bottom") = 400
        ds.Tables(0).Rows(0)("PrinterName") = "PDF2"
        ' With the schema written, ReadXml gets the columns' types back; without it every column
        ' would be read as text.
        ds.WriteXml(File(), XmlWriteMode.WriteSchema)

        Dim w As MarginSettingWindow = Window("R1")
        w.Load()
        Assert.Equal(PaperKind.Legal, CType(w.PageSetting.PaperSize.RawKind, PaperKind))
        ' Legal is 8.5 by 14 inches, 850 by 1400 in hundredths of an inch.
        Assert.Equal({850, 1400}, {w.PageSetting.PaperSize.Width, w.PageSetting.PaperSize.Height})
        Assert.False(w.PageSetting.Landscape)
        Assert.Equal(New Margins(250, 0, 0, 40), w.PageSetting.Margins)
        Assert.Equal("PDF2", w.PageSetting.PrinterSettings.PrinterName)

        ' The loaded paper has its size, and OK takes it again.
        ShowAndOK(w)
        Assert.Equal(1400, Rows()("R1")("PaperHeight"))
    End Sub

    <Fact>
    Public Sub LoadWithoutFileOrRowKeepsTheDefaults()
        ' Loaded before any file exists, then compared with a load that finds a file holding only
        ' another report's row; both give A4, landscape and margins of 100.
        Dim defaults As MarginSettingWindow = Window("Mine")
        defaults.Load()
        ShowAndOK(Window("Other"), Sub(f) Find(Of RadioButton)(f, "rbtnWidth").Checked = True)
        Dim w As MarginSettingWindow = Window("Mine")
        w.Load()
        For Each loaded As PageSettings In {defaults.PageSetting, w.PageSetting}
            Assert.Equal(PaperKind.A4, CType(loaded.PaperSize.RawKind, PaperKind))
            Assert.True(loaded.Landscape)
            Assert.Equal(New Margins(100, 100, 100, 100), loaded.Margins)
        Next
    End Sub

    <Fact>
    Public Sub OKInsertsThenUpdatesTheRowAndCancelWritesNothing()
        ' The first OK for each ReportID adds a row, and a later OK for R1 replaces its row, so
        ' the count stays 2 and only R1 becomes LandScape 0.
        ShowAndOK(Window("R1"))
        ShowAndOK(Window("R2"))
        Assert.Equal({"R1", "R2"}, Rows().Keys.OrderBy(Function(k) k))
        ShowAndOK(Window("R1"), Sub(f) Find(Of RadioButton)(f, "rbtnWidth").Checked = True)
        Assert.Equal(2, Rows().Count)
        Assert.Equal(0, Rows()("R1")("LandScape"))
        Assert.Equal(1, Rows()("R2")("LandScape"))

        ' The file is compared as text, so Cancel after changing the orientation must leave every
        ' byte as saved.
        Dim saved As String = IO.File.ReadAllText(File())
        Dim w As MarginSettingWindow = Window("R1")
        Ui.Drive(AddressOf w.Show, ("ページ設定", Sub(f)
                                                Find(Of RadioButton)(f, "rbtnVertical").Checked = True
                                                Click(f, "キャンセル")
                                            End Sub))
        Assert.Equal(saved, IO.File.ReadAllText(File()))
    End Sub

    <Fact>
    Public Sub OKChecksTheMargins()
        Dim messages As New List(Of String)
        Dim w As MarginSettingWindow = Window("R1")
        Ui.Drive(AddressOf w.Show,
                 ("ページ設定", Sub(f)
                              ' ctrl+a selects the old value so the keys replace it; 1..2 is not a
                              ' number, so the first message refuses it.
                              Type(Find(Of TextBox)(f, "txtLeft"), "ctrl+a", "1", "period", "period", "2")
                              Click(f, "OK")
                          End Sub),
                 ("余白", Answer(messages)),
                 ("ページ設定", Sub(f)
                              ' 10 is a number, so it passes the first check and the second, on
                              ' the paper bounds, refuses it.
                              Find(Of TextBox)(f, "txtLeft").Text = "10"
                              Click(f, "OK")
                          End Sub),
                 ("余白", Answer(messages)),
                 ("ページ設定", Sub(f) Click(f, "キャンセル")))
        Assert.Equal({"数値を入力してください。", "余白が重なるか、または用紙をはみ出します。" & vbNewLine & "余白サイズを入力し直してください。"}, messages)
        ' No OK got through and Cancel writes nothing, so no file exists.
        Assert.False(IO.File.Exists(File()))
    End Sub

    <Fact>
    Public Sub AllowPaperAndAllowOrientationReachTheDialog()
        Dim w As MarginSettingWindow = Window("R1")
        w.AllowPaper = True
        w.AllowOrientation = False
        Ui.Drive(AddressOf w.Show, ("ページ設定", Sub(f)
                                                ' AllowPaper and AllowOrientation each enable only
                                                ' their own group.
                                                Assert.True(Find(Of GroupBox)(f, "grpAllowPaper").Enabled)
                                                Assert.False(Find(Of GroupBox)(f, "grpAllowOrientation").Enabled)
                                                Click(f, "キャンセル")
                                            End Sub))
    End Sub

    <Fact>
    Public Sub ThePrinterChosenThereBecomesThePagesPrinter()
        Dim w As MarginSettingWindow = Window("R1")
        ' The printer button opens the print dialog, whose list starts on PDF; PDF2 chosen there
        ' is kept in PageSetting even though the page setup is then cancelled.
        Ui.Drive(AddressOf w.Show,
                 ("ページ設定", Sub(f) Click(f, "プリンタの設定")),
                 ("印刷", Sub(d)
                            Assert.Equal("PDF", Find(Of ComboBox)(d, "cmb_printer").SelectedItem)
                            Find(Of ComboBox)(d, "cmb_printer").SelectedItem = "PDF2"
                            Click(d, "OK")
                        End Sub),
                 ("ページ設定", Sub(f) Click(f, "キャンセル")))
        Assert.Equal("PDF2", w.PageSetting.PrinterSettings.PrinterName)
    End Sub

End Class
