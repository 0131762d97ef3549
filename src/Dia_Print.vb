' Runs a print-settings dialog. The caller sets DefaultPrintName and MaxPage, and may replace
' ARDocument, before showing the form, because Load reads those values. Load fills the printer
' list and turns the page-range inputs on or off. The event handlers keep the labels, the collate
' option and the range radio buttons in step with what the user enters. After OK or Cancel closes
' the dialog, the caller reads PrinterName, Copies, Collate, PrintToFile, PrintRange, FromPage and
' ToPage back from the controls.
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class Dia_Print

#Region "プロパティ"
    ''' <summary>
    ''' 初期もしくは既定のプリンタ名プロパティ
    ''' </summary>
    Public WriteOnly Property DefaultPrintName() As String
        Set(ByVal value As String)
            ' Load only reads this value, so setting it after the form has loaded has no effect on
            ' the selection.
            m_defPrinter = value
        End Set
    End Property
    ''' <summary>
    ''' ページ数プロパティ
    ''' </summary>
    Public WriteOnly Property MaxPage() As Integer
        Set(ByVal value As Integer)

            ' Load and CheckInput both use this as the highest valid page. A value of 1 or less
            ' disables page-range entry.
            m_intMaxPage = value
        End Set
    End Property
    ''' <summary>
    ''' 選択したプリンタ名の取得
    ''' </summary>
    Public ReadOnly Property PrinterName() As String
        Get
            Return cmb_printer.SelectedItem
        End Get
    End Property
    ''' <summary>
    ''' 印刷部数
    ''' </summary>
    Public ReadOnly Property Copies() As Short
        Get
            Return CShort(nud_部数.Value)
        End Get
    End Property

    ''' <summary>
    ''' ファイルへ出力
    ''' </summary>
    Public ReadOnly Property PrintToFile() As Boolean
        Get
            Return chk_PrintToFile.Checked
        End Get
    End Property

    ''' <summary>
    ''' 印刷範囲
    ''' </summary>
    Public ReadOnly Property PrintRange() As Printing.PrintRange
        Get
            Dim rtn As PrintRange
            ' The first checked radio button decides the result. If neither is checked, rtn keeps
            ' the enum's default value.
            Select Case True
                Case rdo_All.Checked
                    'すべてのページを印刷します
                    rtn = Drawing.Printing.PrintRange.AllPages
                Case rdo_Page.Checked
                    'ページ指定を印刷します
                    rtn = Drawing.Printing.PrintRange.SomePages
            End Select

            Return rtn
        End Get
    End Property

    ''' <summary>
    ''' 部単位での印刷するかどうか
    ''' </summary>
    Public ReadOnly Property Collate() As Boolean
        Get

            Return chk_Collate.Checked

        End Get
    End Property

    ''' <summary>
    ''' from Page プロパティ
    ''' </summary>
    Public ReadOnly Property FromPage() As Integer
        Get
            Dim rtn As Integer
            ' Text that does not parse leaves the getter without a Return, so the property yields
            ' 0.
            If Integer.TryParse(txt_FromPage.Text, rtn) Then
                Return rtn
            End If
        End Get
    End Property

    ''' <summary>
    ''' to Page プロパティ
    ''' </summary>
    Public ReadOnly Property ToPage() As Integer
        Get
            Dim rtn As Integer
            ' Like FromPage, text that does not parse makes the property yield 0.
            If Integer.TryParse(txt_ToPage.Text, rtn) Then
                Return rtn
            End If
        End Get
    End Property

    ''' <summary>
    ''' アクティブレポートのDocument
    ''' </summary>
    Public Property ARDocument() As SectionDocument
        Get
            Return m_doc
        End Get
        Set(ByVal value As SectionDocument)
            m_doc = value
        End Set
    End Property

#End Region
#Region "メンバー変数"
    Dim m_defPrinter As String
    Dim m_intMaxPage As Integer 'ページ数


    Dim m_doc As SectionDocument = New SectionDocument   '画面回転をした際に利用するSectionDoc
#End Region

#Region "イベントハンドル"
    ''' <summary>
    ''' OKボタン
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' フォームLoad
    ''' </summary>
    Private Sub Dia_Print_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Each installed printer name is added in the order the system lists them.
        For Each PrinterName As Object In PrinterSettings.InstalledPrinters
            'コンボに格納
            cmb_printer.Items.Add(PrinterName)

        Next
        ''デフォルト設定していれば選択
        cmb_printer.SelectedItem = m_defPrinter

        Dim blnPages As Boolean
        ' With MaxPage 1 there is nothing to choose between, so the page radio button, the boxes
        ' and their labels are disabled. The boxes still show 1 and 1.
        blnPages = m_intMaxPage > 1
        '複数ページであればコントローラユーザー入力の活性化
        rdo_Page.Enabled = blnPages
        txt_FromPage.Enabled = blnPages
        txt_ToPage.Enabled = blnPages
        lbl_FromPage.Enabled = blnPages
        lbl_ToPage.Enabled = blnPages
        txt_FromPage.Text = "1"
        txt_ToPage.Text = m_intMaxPage.ToString
    End Sub
    ''' <summary>
    ''' プリンタのプロパティボタン
    ''' </summary>
    Private Sub Property_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Property.Click
        ' Copies the combo's current text into the document's printer before passing the form
        ' handle and document to ShowPrinterProperties.
        m_doc.Printer.PrinterName = cmb_printer.Text
        Call ShowPrinterProperties(Handle, m_doc)
    End Sub

    ''' <summary>
    ''' 部数が選択されたら
    ''' </summary>
    Private Sub nud_部数_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles nud_部数.ValueChanged
        ' Collating only matters when more than one copy is printed, so the check box is enabled
        ' only for values above 1.
        chk_Collate.Enabled = (nud_部数.Value > 1)
    End Sub

    ''' <summary>
    ''' 部単位での印刷のチェックボックス
    ''' </summary>
    Private Sub chk_Collate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_Collate.CheckedChanged
        ' Exactly one of the two pictures is visible at a time, depending on whether collating is
        ' checked.
        picA.Visible = Not (chk_Collate.Checked)
        picB.Visible = chk_Collate.Checked
    End Sub
    ''' <summary>
    ''' プリンタ名が選択されたら更新
    ''' </summary>
    Private Sub cmb_printer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_printer.SelectedIndexChanged
        Dim PrinterInfo As TYP_PRINT = Get_PrinterInfo(cmb_printer.Text)
        lbl_種類.Text = PrinterInfo.str種類
        lbl_場所.Text = PrinterInfo.str場所
        lbl_状態.Text = PrinterInfo.str状態
    End Sub
    ''' <summary>
    ''' 範囲指定入力の際、ページをこえていたら警告
    ''' </summary>
    Private Sub txt_Page_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt_ToPage.KeyPress, txt_FromPage.KeyPress
        ' Any key other than a digit or backspace is swallowed. Backspace goes through without a
        ' range check.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        ElseIf e.KeyChar <> vbBack Then
            Dim txtPage As TextBox = CType(sender, TextBox)
            ' Builds the text as it will be after the key is applied, with the typed digit
            ' replacing the current selection. For example, text "12" with selection start 1 and
            ' length 1, followed by typing "5", gives "15". A valid value switches to page
            ' printing, and an invalid one falls back to all pages.
            If CheckInput(txtPage.Text.Remove(txtPage.SelectionStart, txtPage.SelectionLength).Insert(txtPage.SelectionStart, e.KeyChar)) = True Then
                rdo_Page.Checked = True
            Else
                rdo_All.Checked = True
            End If
        End If

    End Sub
#End Region
#Region "関数"
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="strMoji">入力後の文字列</param>
    Private Function CheckInput(ByVal strMoji As String) As Boolean
        Dim blnOK As Boolean = False

        ' The whole text as it stands after the typed digit is range-checked. With MaxPage 12,
        ' typing "1" then "3" warns and switches back to all pages, while "1" then "0" passes.
        If Val(strMoji) > m_intMaxPage OrElse Val(strMoji) < 1 Then
            MessageBox.Show("この値は有効なページの範囲を超えています。" & vbCrLf & _
                            "1から" & m_intMaxPage.ToString & "の数字を入力してください。", _
                            "印刷", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        Else
            blnOK = True
        End If
        Return blnOK
    End Function
#End Region

End Class
