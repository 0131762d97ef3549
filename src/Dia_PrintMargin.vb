Public Class Dia_PrintMargin
    ''' <summary>
    ''' Read only in the Load handler, so it must be set before the form is shown; it enables or
    ''' disables the paper-size group.
    ''' </summary>
    Dim m_AllowPaper As Boolean = True
    ''' <summary>
    ''' Like m_AllowPaper, this takes effect only if set before Load, where it enables or disables
    ''' the orientation group.
    ''' </summary>
    Dim m_AllowOrientation As Boolean = True
    ''' <summary>
    ''' Stays empty until the printer button is first used, then remembers the last printer picked
    ''' in Dia_Print.
    ''' </summary>
    Dim m_PrinterName As String = ""
    Dim m_Pageset As System.Drawing.Printing.PageSettings
    ''' <summary>
    ''' Filled in Load in the same order as the cmbPaperSize items, so a combo index also indexes
    ''' this collection in the OK handler.
    ''' </summary>
    Dim m_PaperSizes As System.Drawing.Printing.PrinterSettings.PaperSizeCollection  '一覧に表示した用紙サイズ

    '用紙を選択可能かどうか判断
    Public WriteOnly Property AllowPaper() As Boolean
        Set(ByVal Value As Boolean)
            m_AllowPaper = Value
        End Set
    End Property

    '向きを選択可能かどうか判断
    Public WriteOnly Property AllowOrientation() As Boolean
        Set(ByVal Value As Boolean)
            m_AllowOrientation = Value
        End Set
    End Property

    '重要
    '利用する方は必ずこのプロパティに設定してください
    Public Property PageSetting() As System.Drawing.Printing.PageSettings
        Get
            Return m_Pageset
        End Get
        Set(ByVal Value As System.Drawing.Printing.PageSettings)
            ' Stores the caller's object itself, so the OK handler's edits reach the caller
            ' directly; Load reads it at once and needs it set first.
            m_Pageset = Value
        End Set
    End Property

    Private Sub Dia_PrintMargin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim num As Integer
        Dim SelectNum As Integer = 0
        Dim size As System.Drawing.Printing.PaperSize
        Dim item As ListItem
        Dim i As Integer
        '用紙サイズ取得
        m_PaperSizes = m_Pageset.PrinterSettings.PaperSizes
        For Each size In m_PaperSizes
            '列挙体から順次取り出し。
            item = New ListItem
            item.Text = size.PaperName
            item.Value = CInt(size.Kind)
            ' The size's Kind is compared with the current RawKind as integers; if several entries
            ' match, the last one wins, and if none match, SelectNum stays 0 and the first paper
            ' is selected.
            If size.Kind = m_Pageset.PaperSize.RawKind Then
                SelectNum = num
            End If
            cmbPaperSize.Items.Add(item)
            num = num + 1
        Next
        cmbPaperSize.SelectedIndex = SelectNum

        'プリンタトレイ情報取得
        For i = 0 To m_Pageset.PrinterSettings.PaperSources.Count - 1
            cmbPaperSourceName.Items.Add(m_Pageset.PrinterSettings.PaperSources(i).SourceName.ToString)
        Next
        ' The current tray name is put into the combo text, whether or not it appears among the
        ' listed sources.
        cmbPaperSourceName.Text = m_Pageset.PaperSource.SourceName.ToString

        '向き判断
        If m_Pageset.Landscape = True Then
            rbtnVertical.Checked = True
        Else
            rbtnWidth.Checked = True
        End If
        '余白取得
        txtLeft.Text = CStr(m_Pageset.Margins.Left / 10)
        txtRight.Text = CStr(m_Pageset.Margins.Right / 10)
        txtTop.Text = CStr(m_Pageset.Margins.Top / 10)
        txtBottm.Text = CStr(m_Pageset.Margins.Bottom / 10)

        '利用者が選択可能かどうか判断
        grpAllowPaper.Enabled = m_AllowPaper
        grpAllowOrientation.Enabled = m_AllowOrientation

    End Sub

    Public Sub New()

        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '入力チェック
        If Not CheckInput() Then
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The boxes show the margins divided by 10, so the text is multiplied by 10 again and then
        ' rounded to even: "2.5" is saved as 25.
        m_Pageset.Margins.Left = CType(CSng(txtLeft.Text) * 10, Integer)
        m_Pageset.Margins.Right = CType(CSng(txtRight.Text) * 10, Integer)
        m_Pageset.Margins.Top = CType(CSng(txtTop.Text) * 10, Integer)
        m_Pageset.Margins.Bottom = CType(CSng(txtBottm.Text) * 10, Integer)

        ' Load always sets SelectedIndex, so this index also picks the matching entry from
        ' m_PaperSizes below.
        Dim item As ListItem = CType(cmbPaperSize.Items(cmbPaperSize.SelectedIndex), ListItem)
        m_Pageset.PaperSize.RawKind = CType(item.Value, Integer)
        m_Pageset.PaperSize.Height = m_PaperSizes(cmbPaperSize.SelectedIndex).Height
        m_Pageset.PaperSize.Width = m_PaperSizes(cmbPaperSize.SelectedIndex).Width
        m_Pageset.Landscape = rbtnVertical.Checked

        m_Pageset.PrinterSettings.PrinterName = m_Pageset.PrinterSettings.PrinterName.ToString
        ' Every tray is checked and the last one whose name equals the combo text is used; if none
        ' matches, the paper source stays as it was.
        For Each source As System.Drawing.Printing.PaperSource In m_Pageset.PrinterSettings.PaperSources
            If source.SourceName = cmbPaperSourceName.Text Then m_Pageset.PaperSource = source
        Next

        Me.Close()
    End Sub

    '取消しの場合
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '一覧から選択したプリンタの設定を変更する場合 
    Private Sub btnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrinter.Click
        Dim dlg As New Dia_Print
        ' On the first use, Dia_Print is seeded with the printer from the page settings; later
        ' uses pass the previous choice.
        If m_PrinterName.Equals(String.Empty) Then
            m_PrinterName = m_Pageset.PrinterSettings.PrinterName
        End If
        dlg.DefaultPrintName = m_PrinterName

        dlg.ShowDialog()
        ' The name is read back however Dia_Print was closed, and is written straight into the
        ' printer settings.
        m_PrinterName = dlg.PrinterName
        m_Pageset.PrinterSettings.PrinterName = m_PrinterName

        dlg.Dispose()
    End Sub

    '余白入力チェック（半角数字のみ）
    Private Sub txtMargin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeft.KeyPress, txtTop.KeyPress, txtRight.KeyPress, txtBottm.KeyPress
        ' Only digits, backspace and '.' are let through, so text such as "1..2" can still be
        ' typed; CheckInput's IsNumeric test rejects it.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
             e.KeyChar <> vbBack And _
             e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    '用紙枠に余白をはみ出さない入力チェック
    Private Function CheckInput() As Boolean
        ' Each early Exit Function returns this False, so the OK handler leaves the form open and
        ' the settings unchanged.
        CheckInput = False

        If IsNumeric(txtBottm.Text) = False Or _
           IsNumeric(txtRight.Text) = False Or _
           IsNumeric(txtLeft.Text) = False Or _
           IsNumeric(txtTop.Text) = False Then

            MessageBox.Show("数値を入力してください。", "余白", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        Dim NewWidth As Single
        '用紙枠と重ならないよう
        NewWidth = (CSng(txtRight.Text) + CSng(txtLeft.Text)) * 10
        If NewWidth > m_Pageset.PrintableArea.Width Then
            MessageBox.Show("余白が重なるか、または用紙をはみ出します。" & vbNewLine & "余白サイズを入力し直してください。", "余白", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        Dim NewHeight As Single
        '用紙枠と重ならないよう
        NewHeight = (CSng(txtTop.Text) + CSng(txtBottm.Text)) * 10
        If NewHeight > m_Pageset.PrintableArea.Height Then
            MessageBox.Show("余白が重なるか、または用紙をはみ出します。" & vbNewLine & "余白サイズを入力し直してください。", "余白", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End If

        CheckInput = True
    End Function

End Class
