Imports AS_ActiveReports2014
Imports GrapeCity.ActiveReports.Document

''' <summary>
''' Drives the print dialog on a real display; it expects a CUPS queue named PDF whose device URI is
''' cups-pdf:/.
''' </summary>
Public Class DiaPrintTests

    <Fact>
    Public Sub ChoicesComeBackAndPagesAreChecked()
        ' MaxPage 12 bounds the page range checked below.
        Dim dlg As New Dia_Print With {.DefaultPrintName = "PDF", .MaxPage = 12, .ARDocument = New SectionDocument}
        Dim messages As New List(Of String)
        ' Typing 1 then 3 gives 13, above MaxPage 12, so a message box with the same title opens
        ' and step two answers it; step three then types 10, which is accepted.
        Ui.Drive(Sub() dlg.ShowDialog(),
                 ("印刷", Sub(f)
                            Assert.Equal("PDF", Find(Of ComboBox)(f, "cmb_printer").SelectedItem)
                            Assert.True(Find(Of RadioButton)(f, "rdo_Page").Enabled)
                            ' Cleared first so the typed keys make the whole value instead of
                            ' adding to the old one.
                            Find(Of TextBox)(f, "txt_FromPage").Text = ""
                            Type(Find(Of TextBox)(f, "txt_FromPage"), "1", "3")
                        End Sub),
                 ("印刷", Answer(messages)),
                 ("印刷", Sub(f)
                            ' The refused 13 leaves All still selected, while typing a valid start
                            ' page selects the page range.
                            Assert.True(Find(Of RadioButton)(f, "rdo_All").Checked)
                            Find(Of TextBox)(f, "txt_FromPage").Text = ""
                            Type(Find(Of TextBox)(f, "txt_FromPage"), "1", "0")
                            Assert.True(Find(Of RadioButton)(f, "rdo_Page").Checked)
                            Assert.False(Find(Of CheckBox)(f, "chk_Collate").Enabled)
                            ' One more copy makes 2, and only then can collation be turned on.
                            Find(Of NumericUpDown)(f, "nud_部数").UpButton()
                            Assert.True(Find(Of CheckBox)(f, "chk_Collate").Enabled)
                            Find(Of CheckBox)(f, "chk_Collate").Checked = True
                            Click(f, "OK")
                        End Sub))
        Assert.StartsWith("この値は有効なページの範囲を超えています。", Assert.Single(messages))
        Assert.Equal(DialogResult.OK, dlg.DialogResult)
        Assert.Equal("PDF", dlg.PrinterName)
        Assert.Equal(2S, dlg.Copies)
        Assert.Equal(Drawing.Printing.PrintRange.SomePages, dlg.PrintRange)
        Assert.Equal(10, dlg.FromPage)
        ' Only the start was typed; the end stays at MaxPage, 12.
        Assert.Equal(12, dlg.ToPage)
        Assert.True(dlg.Collate)
    End Sub

    <Fact>
    Public Sub QueueStatusAndOnePageRange()
        Dim status As New List(Of String)
        Dim open As Action =
            Sub()
                Dim dlg As New Dia_Print With {.DefaultPrintName = "PDF", .MaxPage = 1}
                Ui.Drive(Sub() dlg.ShowDialog(),
                         ("印刷", Sub(f)
                                    Assert.Equal("PDF", Find(Of Label)(f, "lbl_種類").Text)
                                    Assert.Equal("cups-pdf:/", Find(Of Label)(f, "lbl_場所").Text)
                                    Assert.False(Find(Of RadioButton)(f, "rdo_Page").Enabled)
                                    Assert.False(Find(Of TextBox)(f, "txt_FromPage").Enabled)
                                    status.Add(Find(Of Label)(f, "lbl_状態").Text)
                                    Click(f, "キャンセル")
                                End Sub))
            End Sub
        open()
        ' cupsdisable stops the queue; the Management stub reports a stopped queue (IPP
        ' printer-state 5) as WorkOffline, which the status label shows as offline.
        Cups("cupsdisable")
        Try
            open()
        Finally
            ' Re-enabled even if the second run fails, so later tests find the queue ready.
            Cups("cupsenable")
        End Try
        Assert.Equal({"準備完了", "オフライン"}, status)
    End Sub

    Private Sub Cups(command As String)
        Using p As Process = Process.Start(command, "PDF")
            p.WaitForExit()
        End Using
    End Sub

End Class
