' Shows a prepared report in a preview form and adds its own Print and Close buttons to the viewer
' toolbar. F8 or the Print button prints the document, and F12 or Close closes the form. The
' caller sets Document, and the Load handler builds the toolbar and reads a setting into
' m_isOriginalPrintDialog. RunPrinting has two paths: it can fill a Dia_Print dialog from the
' document and copy the chosen printer, range, collation and copies back before printing, or it
' can print with default settings. It clears that flag on entry, so each call takes the
' default-settings path.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Extensibility.Printing

Friend Class Dia_印刷プレビュー

#Region "列挙定数、定数宣言"
    Public Enum EN_Dialog
        eNormal
        eCustmize
    End Enum
#End Region

#Region "変数宣言"
    ''' <summary>公開プロパティセット変数</summary>
    Private Structure STRUCT_LOCAL
        ''' <summary>印刷ダイアログの作成</summary>
        Dim intDlgType As EN_Dialog
    End Structure

    Private m_Local As STRUCT_LOCAL
    ''' <summary>
    ''' Load sets this from MarginSettingWindow, but RunPrinting overwrites it before reading it.
    ''' </summary>
    Private m_isOriginalPrintDialog As Boolean = True           '汎用クラス＝＞True、または他の方法＝＞False？
    Private m_isPrint As Boolean = True
    Private m_doc As SectionDocument

#End Region

#Region "プロパティ宣言"
    ''' <summary>印刷するか</summary>
    Public ReadOnly Property IsPrint() As Boolean
        Get
            ' m_isPrint starts as True and nothing in this class changes it, so callers always
            ' read True.
            IsPrint = m_isPrint
        End Get
    End Property

    ''' <summary>ダイアログタイプ</summary>
    Public WriteOnly Property Dialogtype() As EN_Dialog
        Set(ByVal value As EN_Dialog)
            m_Local.intDlgType = value
        End Set
    End Property

    ''' <summary>プレビュー、印刷するブックを設定する</summary>
    Public WriteOnly Property Document() As SectionDocument
        Set(ByVal value As SectionDocument)
            ' RunPrinting passes m_doc on without a null check, so this must be set before the
            ' user can print.
            m_doc = value
        End Set
    End Property

#End Region

#Region "イベント"
    ''' <summary>キー押下イベント</summary>
    Private Sub Dia_印刷プレビュー_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode   'キーで対応
            Case Keys.F8
                RunPrinting()
                Exit Select
            Case Keys.F12
                Me.Close()
        End Select
    End Sub

    ''' <summary>ロード時処理</summary>
    Private Sub Dia_印刷プレビュー_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'デフォルトの印刷ボタン非表示
        Me.arv_プレビュー.Toolbar.ToolStrip.Items(2).Visible = False

        Dim imgButton As System.Drawing.Icon
        Dim tbrCustomPrintButton As System.Windows.Forms.ToolStripButton
        Dim tbrCustomCloseButton As System.Windows.Forms.ToolStripButton
        Dim obj As MarginSettingWindow

        '印刷ボタンの追加
        imgButton = My.Resources.rscCRM印刷プレビュー.icon_printer
        tbrCustomPrintButton = New System.Windows.Forms.ToolStripButton
        tbrCustomPrintButton.ImageIndex = 13
        tbrCustomPrintButton.Text = "印刷　(F8)"
        tbrCustomPrintButton.ToolTipText = "印刷を開始します。"
        tbrCustomPrintButton.Visible = True
        tbrCustomPrintButton.Enabled = True
        arv_プレビュー.Toolbar.ToolStrip.Items.Add(tbrCustomPrintButton)
        ' RunPrinting has no parameters, and Visual Basic's relaxed delegate conversion lets it
        ' handle Click; the F8 key runs the same routine.
        AddHandler tbrCustomPrintButton.Click, AddressOf RunPrinting

        '閉じる
        imgButton = My.Resources.rscCRM印刷プレビュー.icon_close
        tbrCustomCloseButton = New System.Windows.Forms.ToolStripButton
        tbrCustomCloseButton.ImageIndex = 14
        tbrCustomCloseButton.Text = "閉じる　(F12)"
        tbrCustomCloseButton.ToolTipText = "レポートを閉じます。"
        tbrCustomCloseButton.Visible = True
        tbrCustomCloseButton.Enabled = True
        arv_プレビュー.Toolbar.ToolStrip.Items.Add(tbrCustomCloseButton)
        AddHandler tbrCustomCloseButton.Click, AddressOf Window_Close

        '印刷設定画面を開いて、そこで設定したプロパティを使用するか
        obj = New MarginSettingWindow
        ' The window is created only to read IsDialogDotNet, the flag keeps its negation, and the
        ' instance is dropped on the next line.
        m_isOriginalPrintDialog = Not obj.IsDialogDotNet
        obj = Nothing

        'プレビュー画面が開かれた時にページ全体が表示されるように設定
        Try
            ' Any failure while setting the zoom is swallowed, so the form still opens.
            Me.arv_プレビュー.ReportViewer.Zoom = -2
        Catch ex As Exception
            '表示まで確認しないから、それでもいいです
        End Try

    End Sub

    Private Sub RunPrinting()
        m_isOriginalPrintDialog = False
        ' The flag was set to False just above, so this test fails on every call and the Else
        ' branch prints with default settings.
        If m_isOriginalPrintDialog = True Then
            'オリジナルのダイアログの方が機能が豊富なため、そっちを使用
            Dim dg As Dia_Print = New Dia_Print()
            Try
                '印刷前にデータのアップデートを行っているため、そのデータを保ちながら印刷するため、自社の印刷ダイアログBOXを
                'カスタマイズしてあり。
                '印刷ダイアログBOXからのデータをプレビュー画面にも共通させるため、自社の印刷ダイアログBOXを使用。
                dg.ARDocument = m_doc
            Catch exx As Exception
                ' A failure while handing the document to the dialog is only reported; the code
                ' below still runs and reads m_doc directly.
                MsgBox(exx.Message, MsgBoxStyle.Information, "確認")
            End Try
            ' The dialog gets the document's current printer name and page count before it is
            ' shown.
            dg.DefaultPrintName = m_doc.Printer.DefaultPageSettings.PrinterSettings.PrinterName
            dg.MaxPage = m_doc.Pages.Count
            'ShowDialog実行時 TopMost に設定する
            dg.TopMost = Me.TopMost
            ' モーダル表示
            If dg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The document returned by the dialog replaces m_doc, so the settings below and
                ' the print call act on that instance.
                m_doc = dg.ARDocument

                m_doc.Printer.PrinterSettings.PrinterName = dg.PrinterName
                m_doc.Printer.PrinterSettings.Collate = dg.Collate

                '印刷範囲
                If dg.PrintRange <> System.Drawing.Printing.PrintRange.AllPages Then
                    m_doc.Printer.PrinterSettings.PrintRange = dg.PrintRange
                    m_doc.Printer.PrinterSettings.FromPage = dg.FromPage
                    m_doc.Printer.PrinterSettings.ToPage = dg.ToPage
                End If

                'ファイルに出力する場合のみ設定する予定なのだけれども、設定するだけなのでここで設定
                m_doc.Printer.PrinterSettings.PrintToFile = dg.PrintToFile

                '部数
                m_doc.Printer.PrinterSettings.Copies = dg.Copies

                '印刷
                '前のダイアログの設定で印刷を行う
                PrintExtension.Print(m_doc, False, True, False)
            End If
        Else
            'ダイアログなし
            'デフォルトの設定を使って印刷
            PrintExtension.Print(m_doc, True, True, False)
        End If
    End Sub

    ''' <summary>閉じるボタンが押された時の処理</summary>
    Private Sub Window_Close()
        Me.Close()
    End Sub
#End Region

End Class
