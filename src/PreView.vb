' Wraps a modal report preview and a page-setup workflow that keeps per-report paper, orientation,
' margin, printer and tray choices in an XML file, PrintSetting.xml. PreviewWindow takes a report
' document, hands it to the preview form it owns and shows that form modally. MarginSettingWindow
' holds a PageSetupDialog whose PageSettings act as the shared working state: callers set ReportID
' (and optionally FilePath), call Load to apply the stored row, then call Show to let the user
' edit through Dia_PrintMargin. When the user confirms, the edited values are written back under
' that report ID. Each class owns a form or dialog and releases it in its own Dispose.
Imports GrapeCity.ActiveReports.Document
Imports System.Drawing.Printing


''' <summary>
''' Owns one Dia_印刷プレビュー instance from construction until Dispose, so Document must be set before
''' ShowPreView and nothing may be called after Dispose.
''' </summary>
Public Class PreviewWindow

#Region "変数定義"

    ''' <summary>
    ''' Stays Nothing until the Document setter succeeds; ShowPreView passes whatever it holds,
    ''' including Nothing.
    ''' </summary>
    Private m_Document As SectionDocument				'呼び元から渡されるレポートDocument構造

    Private m_frmPreview As Dia_印刷プレビュー			'DLL化に伴いプレビュー画面を外部起動からライブラリ内部画面に変更

#End Region

#Region "画面制御メソッド定義"

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''プレビューするレポート情報を設定
    '''</summary>
    '''<param name="value"> レポートドキュメント情報</param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public WriteOnly Property Document() As Object
        Set(ByVal value As Object)
            ' Both the rejection branch and the Catch only show a message box, so a bad value
            ' leaves the previous document in place and the caller gets no exception.
            Try
                ' The check is on the runtime type name only, so any object whose type name
                ' contains "Document" passes this test, for example SectionDocument.
                If TypeName(value).IndexOf("Document") > -1 Then
                    ' The implicit conversion to SectionDocument runs here; an object that passed
                    ' the name test but is not a SectionDocument throws and ends up in the Catch
                    ' below.
                    m_Document = value
                    ' The viewer receives the document immediately, before ShowPreView also hands
                    ' it to the form itself.
                    Me.m_frmPreview.arv_プレビュー.Document = value
                Else
                    MessageBox.Show("有効なドキュメントが指定されていません" & vbCrLf & TypeName(value), "エラー - CRMソフトウェア", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                ' Shows the runtime type name together with the exception text, so the caller can
                ' see which object failed the conversion.
                MessageBox.Show("有効なドキュメントが指定されていません：" & TypeName(value) & vbCrLf & ex.Message, "エラー - CRMソフトウェア", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Set
    End Property

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''レポートプレビュー画面の表示
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub ShowPreView()
        ' The form's Document is refreshed on every call, so setting a new document between calls
        ' is picked up by the next preview.
        Me.m_frmPreview.Document = m_Document			'プレビュー画面にレポート定義情報を渡し
        ' Modal call: control returns only after the user closes the preview, and the form is not
        ' disposed here, so it can be shown again.
        Me.m_frmPreview.ShowDialog()						'ビュアー画面を表示
    End Sub

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''コンストラクタ
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub New()
        m_frmPreview = New Dia_印刷プレビュー
    End Sub

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''終了処理:オブジェクトを閉じる
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub Dispose()
        ' Releases the preview form; after this, ShowPreView and the Document setter would touch a
        ' disposed form.
        Me.m_frmPreview.Dispose()
    End Sub

#End Region

End Class


''' <summary>
''' Every setter below writes straight into the owned PageSetupDialog, so the dialog's PageSettings
''' stay the single source that Load, Show and PageSetting all read.
''' </summary>
Public Class MarginSettingWindow

#Region "定数/変数宣言"

    ''' <summary>
    ''' The four margin fields use the PageSettings.Margins scale (hundredths of an inch), while the
    ''' XML file stores ten times that value.
    ''' </summary>
    Private m_MarginLeft As Integer = 0				'余白設定：左
    Private m_MarginRight As Integer = 0			'余白設定：右
    Private m_MarginTop As Integer = 0				'余白設定：上
    Private m_MarginBottom As Integer = 0			'余白設定：下
    Private m_PaperKind As PaperKind				'用紙の種類
    Private m_Landscape As Boolean = True			'印刷の向き（True:横向き False:縦向き）
    Private m_AllowPaper As Boolean = False			'用紙設定の有効性
    Private m_AllowOrientation As Boolean = False	'印刷方向設定の有効性
    Private m_PrinterName As String = ""			'プリンタの指定
    Private m_PaperSourceName As String = ""		'用紙トレイの名称
    Private m_PaperHeight As Single					'用紙の高さ（ﾕｰｻﾞｰ設定サイズ指定時に必要な項目）
    Private m_PaperWidth As Single					'用紙の幅（ﾕｰｻﾞｰ設定サイズ指定時に必要な項目）
    Private m_ReportID As String					'対象レポートID
    Private m_AppPath As String						'設定ファイル「PrintSetting.xml」の配置パス

    ''' <summary>
    ''' Created in the constructor, so the setters below must not be called on a partly built
    ''' instance.
    ''' </summary>
    Private m_dlgPageSet As PageSetupDialog			'XMLファイルから情報を読みだして保持する

#End Region

#Region "プロパティ設定"

    ''' <summary>
    ''' The file name is appended directly to this path, so a value set here must already end with a
    ''' backslash; only the constructor's default adds one.
    ''' </summary>
    Public WriteOnly Property FilePath As String
        Set(ByVal value As String)
            m_AppPath = value
        End Set
    End Property

    Public WriteOnly Property ReportID As String
        Set(ByVal value As String)
            m_ReportID = value
        End Set
    End Property

    ''' <summary>
    ''' Sets both the dialog and the field, because Show passes the field to Dia_PrintMargin rather
    ''' than reading the dialog flag.
    ''' </summary>
    Public WriteOnly Property AllowPaper As Boolean
        Set(ByVal value As Boolean)
            m_AllowPaper = value
            m_dlgPageSet.AllowPaper = m_AllowPaper
        End Set
    End Property

    Public WriteOnly Property AllowOrientation As Boolean
        Set(ByVal value As Boolean)
            m_AllowOrientation = value
            m_dlgPageSet.AllowOrientation = m_AllowOrientation
        End Set
    End Property

    ''' <summary>
    ''' A new PaperSize object replaces the current one, so setting PaerHeight or PaerWidth before
    ''' this setter loses those values; set the kind first.
    ''' </summary>
    Public WriteOnly Property PaperKind As PaperKind
        Set(ByVal value As PaperKind)
            m_PaperKind = value
            m_dlgPageSet.PageSettings.PaperSize = New PaperSize()
            m_dlgPageSet.PageSettings.PaperSize.RawKind = m_PaperKind
        End Set
    End Property

    ''' <summary>
    ''' Changes the PaperSize object that already exists, so it relies on the constructor or
    ''' PaperKind having created one.
    ''' </summary>
    Public WriteOnly Property PaerHeight As Single
        Set(ByVal value As Single)
            m_PaperHeight = value
            m_dlgPageSet.PageSettings.PaperSize.Height = value
        End Set
    End Property

    Public WriteOnly Property PaerWidth As Single
        Set(ByVal value As Single)
            m_PaperWidth = value
            m_dlgPageSet.PageSettings.PaperSize.Width = value
        End Set
    End Property
    Public WriteOnly Property LandScape As Boolean
        Set(ByVal value As Boolean)
            m_Landscape = value
            m_dlgPageSet.PageSettings.Landscape = m_Landscape
        End Set
    End Property

    ''' <summary>
    ''' Returns the dialog's live PageSettings object, so changes made through it by the caller act
    ''' directly on the state that Show and Load use.
    ''' </summary>
    Public ReadOnly Property PageSetting As PageSettings
        Get
            Return Me.m_dlgPageSet.PageSettings
        End Get
    End Property

    ''' <summary>
    ''' Reads the file on every access; any read or lookup failure yields False.
    ''' </summary>
    Friend ReadOnly Property IsDialogDotNet() As Boolean
        Get
            Return Get_DialogDotNet()
        End Get
    End Property

#End Region

#Region "メソッド定義"

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''余白設定画面表示処理
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub Show()
        ' A fresh margin dialog is built for each call, so nothing from an earlier Show survives
        ' except what was copied back into m_dlgPageSet.
        Dim dlgMargin As New Dia_PrintMargin

        ' The margin dialog starts from the settings applied by Load or by the property setters.
        dlgMargin.PageSetting = m_dlgPageSet.PageSettings               '余白設定値を設定（起動時）
        dlgMargin.AllowPaper = m_AllowPaper
        dlgMargin.AllowOrientation = m_AllowOrientation
        dlgMargin.ShowDialog()											'余白設定小画面の起動
        ' The returned PageSettings are copied back whatever the dialog result, so a cancelled
        ' edit still changes PageSetting for this instance; only the OK branch persists to the
        ' file.
        m_dlgPageSet.PageSettings = dlgMargin.PageSetting
        dlgMargin.Dispose()

        Select Case dlgMargin.DialogResult
            ' Captures paper kind, size, orientation, printer and tray into fields because
            ' Save_Setting writes those fields, while margins it reads straight from the dialog
            ' settings.
            Case DialogResult.OK
                '設定保存ボタン押下
                m_PaperKind = m_dlgPageSet.PageSettings.PaperSize.RawKind
                m_PaperHeight = m_dlgPageSet.PageSettings.PaperSize.Height()
                m_PaperWidth = m_dlgPageSet.PageSettings.PaperSize.Width()
                m_Landscape = m_dlgPageSet.PageSettings.Landscape
                m_PrinterName = m_dlgPageSet.PageSettings.PrinterSettings.PrinterName.ToString
                m_PaperSourceName = m_dlgPageSet.PageSettings.PaperSource.SourceName.ToString
                Save_Setting()												'設定保存

            Case Else
                '中止ボタンは処理なし
        End Select
    End Sub

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''コンストラクタ
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub New()

        ' A4 is the default kind used when no stored row overrides it.
        Me.m_PaperKind = Printing.PaperKind.A4

        ' Build order matters: PageSettings must exist before a PaperSize can be attached, and the
        ' PaperSize must exist before RawKind is set.
        m_dlgPageSet = New PageSetupDialog							'用紙と余白設定ダイアログオブジェクトの作成
        m_dlgPageSet.PageSettings = New PageSettings()              'PageSettings（ページ単位のプリンタ設定）オブジェクトの作成
        m_dlgPageSet.PrinterSettings = New PrinterSettings()        '印刷設定オブジェクトの作成
        m_dlgPageSet.PageSettings.PaperSize = New PaperSize()		'PaperSize オブジェクトの作成（用紙サイズを設定）
        m_dlgPageSet.PageSettings.PaperSize.RawKind = m_PaperKind	'標準の用紙サイズ選択（A4）
        m_dlgPageSet.PageSettings.Landscape = m_Landscape			'印刷の方向初期化（横）
        m_dlgPageSet.AllowPaper = m_AllowPaper						'用紙サイズ設定選択不可
        m_dlgPageSet.AllowOrientation = m_AllowOrientation			'印刷の方向設定選択不可

        '印刷設定初期値保存領域の設定
        m_AppPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' Adds a trailing backslash so that "PrintSetting.xml" can be appended directly to form
        ' the file path.
        If m_AppPath.Substring(m_AppPath.Length - 1, 1) <> "\" Then m_AppPath &= "\"

    End Sub

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''終了処理:オブジェクトを閉じる
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub Dispose()
        m_dlgPageSet.Dispose()
    End Sub


    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''保存された余白設定の読込処理(実行事前に対象レポートID変数にレポートID設定が必要)
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Public Sub Load()

        ' Margins first take the current PageSettings values, so they survive unchanged when the
        ' file is missing or has no row for m_ReportID.
        Dim isPrinterFind As Boolean
        Dim wPaperSource As PaperSource
        Dim i As Integer

        '余白設定初期値を設定
        m_MarginLeft = PageSetting.Margins.Left
        m_MarginRight = PageSetting.Margins.Right
        m_MarginTop = PageSetting.Margins.Top
        m_MarginBottom = PageSetting.Margins.Bottom

        '余白設定を読込
        If Load_Setting() = True Then									'保存された設定値の取得処理実行
            '前回設定値をコントロールに設定

            '用紙サイズの設定
            m_dlgPageSet.PageSettings.PaperSize = New PaperSize()		'PaperSizeオブジェクトの作成
            ' Applies fields that Load_Setting filled from the stored row; when no row was found
            ' they still hold the constructor or setter values.
            m_dlgPageSet.PageSettings.PaperSize.RawKind = m_PaperKind	'用紙サイズの設定
            m_dlgPageSet.PageSettings.PaperSize.Height = m_PaperHeight	'用紙サイズの設定（高さ）
            m_dlgPageSet.PageSettings.PaperSize.Width = m_PaperWidth	'用紙サイズの設定（幅）
            m_dlgPageSet.PageSettings.Landscape = m_Landscape			'印刷の向きの設定

            '保存値にない場合は初期値を設定
            m_dlgPageSet.PrinterSettings.DefaultPageSettings.PaperSize.RawKind = m_PaperKind
            ' Stored height and width are copied into the printer default only for custom paper,
            ' since standard kinds carry their own size.
            If m_dlgPageSet.PrinterSettings.DefaultPageSettings.PaperSize.RawKind = Printing.PaperKind.Custom Then
                m_dlgPageSet.PrinterSettings.DefaultPageSettings.PaperSize.Height = m_PaperHeight	'用紙サイズの設定（高さ）
                m_dlgPageSet.PrinterSettings.DefaultPageSettings.PaperSize.Width = m_PaperWidth		'用紙サイズの設定（幅）
            End If
            ' The default page settings are updated too, so the printer default and the current
            ' page both reflect the stored choices.
            m_dlgPageSet.PrinterSettings.DefaultPageSettings.Landscape = m_Landscape

            'プリンタ名の設定
            isPrinterFind = False
            ' A stored printer name is applied only when it matches an installed printer exactly;
            ' otherwise the current printer is kept.
            For i = 0 To PrinterSettings.InstalledPrinters.Count - 1
                If PrinterSettings.InstalledPrinters.Item(i).ToString() = m_PrinterName Then
                    isPrinterFind = True
                    Exit For
                End If
            Next
            '設定した値が有効ならプリンタの設定をコントロールに反映
            If isPrinterFind Then
                ' The printer is set before the tray search below, so PaperSources lists the trays
                ' of the restored printer.
                m_dlgPageSet.PrinterSettings.PrinterName = m_PrinterName
                m_dlgPageSet.PageSettings.PrinterSettings.PrinterName = m_PrinterName
            End If

            'トレイ名の設定
            wPaperSource = New PaperSource
            ' isPrinterFind is reused here as the tray-found flag.
            isPrinterFind = False
            ' Matches the tray by its exact SourceName among the current printer's sources; the
            ' first match wins.
            For i = 0 To m_dlgPageSet.PrinterSettings.PaperSources.Count - 1
                If m_dlgPageSet.PrinterSettings.PaperSources.Item(i).SourceName.ToString() = m_PaperSourceName Then
                    wPaperSource = m_dlgPageSet.PrinterSettings.PaperSources.Item(i)
                    isPrinterFind = True
                    Exit For
                End If
            Next
            '設定した値が有効ならトレイの設定をコントロールに反映
            If isPrinterFind Then
                ' Without a match the page keeps its existing paper source.
                m_dlgPageSet.PageSettings.PaperSource = wPaperSource
            End If

        End If

        ' Margins are written to both the page settings and the printer defaults, whether or not
        ' the file was read.
        With m_dlgPageSet.PageSettings.Margins
            .Left = m_MarginLeft
            .Right = m_MarginRight
            .Top = m_MarginTop
            .Bottom = m_MarginBottom
        End With

        ' Same values as above, so both copies of the margins agree after Load.
        With m_dlgPageSet.PrinterSettings.DefaultPageSettings.Margins
            .Left = m_MarginLeft
            .Right = m_MarginRight
            .Top = m_MarginTop
            .Bottom = m_MarginBottom
        End With

    End Sub

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''余白設定の保存処理
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Private Function Save_Setting() As Boolean

        ' Decides below between adding a new row and updating the found one.
        Dim isInsert As Boolean = False
        Dim ds As New DataSet("印刷設定")
        Dim dt As DataTable
        Dim dr As DataRow
        Dim sw As System.IO.StreamWriter

        ' Returns True only after the file has been written; every failure path leaves False.
        Save_Setting = False

        Try
            ' Reads the whole file into the DataSet; the first table is assumed to hold the
            ' settings rows.
            Using sr As New System.IO.StreamReader(m_AppPath & "PrintSetting.xml", System.Text.Encoding.Default)
                'XMLデータの読み取り
                ds.ReadXml(sr)
                dt = ds.Tables(0)
                sr.Close()
            End Using
        Catch ex As System.IO.FileNotFoundException
            '読込ファイルがない場合（毎回発生するため処理は抜ける）
            dt = ds.Tables.Add("余白設定")
            ' ReportID becomes the primary key below, which Rows.Find needs; WriteSchema on save
            ' stores that key so later reads can search by it.
            Dim dc1 As DataColumn = dt.Columns.Add("ReportID", Type.GetType("System.String"))
            dt.Columns.Add("PaperKind", Type.GetType("System.Int32"))
            dt.Columns.Add("PaperHeight", Type.GetType("System.Single"))
            dt.Columns.Add("PaperWidth", Type.GetType("System.Single"))
            dt.Columns.Add("LandScape", Type.GetType("System.Int32"))
            dt.Columns.Add("Left", Type.GetType("System.Int32"))
            dt.Columns.Add("Right", Type.GetType("System.Int32"))
            dt.Columns.Add("Top", Type.GetType("System.Int32"))
            dt.Columns.Add("Bottom", Type.GetType("System.Int32"))
            dt.Columns.Add("PrinterName", Type.GetType("System.String"))
            dt.Columns.Add("PaperSourceName", Type.GetType("System.String"))
            dt.Columns.Add("Update", Type.GetType("System.DateTime"))
            dt.PrimaryKey = New DataColumn() {dc1}
            dc1.Dispose()
        Catch ex As Exception
            '読込できない場合：エラーメッセージを出力して保存しない
            MessageBox.Show("余白設定保存中にエラーが発生しました" & vbCrLf & "[" & ex.Message & "]", "設定保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Any read failure other than a missing file aborts without writing, so an unreadable
            ' file is never overwritten.
            Exit Function
        End Try

        ' Upgrades older files in place: a 7-column table gains height, width and Update to reach
        ' 10, then the check below adds printer and tray to reach 12.
        If dt.Columns.Count < 10 Then
            '設定XMLの列数が古い物ならば新規列を追加する
            dt.Columns.Add("PaperHeight", Type.GetType("System.Single"))
            dt.Columns.Add("PaperWidth", Type.GetType("System.Single"))
            dt.Columns.Add("Update", Type.GetType("System.DateTime"))
        End If
        ' A 10-column table gets only the printer and tray columns here.
        If dt.Columns.Count < 12 Then
            '列数12未満ならば新規列追加
            dt.Columns.Add("PrinterName", Type.GetType("System.String"))
            dt.Columns.Add("PaperSourceName", Type.GetType("System.String"))
        End If

        Try
            '対象レポートIDのデータ取得
            dr = dt.Rows.Find(m_ReportID)
            ' Find returns Nothing when no row has this ReportID, so the first save for a report
            ' inserts a row.
            If IsNothing(dr) Then
                '該当データが取得できなければ新規追加
                isInsert = True
                dr = dt.NewRow
            End If
            ' Writing ReportID on an existing row keeps the same key value.
            dr("ReportID") = m_ReportID
            dr("PaperKind") = m_PaperKind
            dr("PaperWidth") = m_PaperWidth
            dr("PaperHeight") = m_PaperHeight
            dr("LandScape") = m_Landscape
            ' Margins are stored times ten; Load_Setting divides by ten. Example: a left margin of
            ' 25 is saved as 250 and read back as 25.
            dr("Left") = m_dlgPageSet.PageSettings.Margins.Left * 10
            dr("Right") = m_dlgPageSet.PageSettings.Margins.Right * 10
            dr("Top") = m_dlgPageSet.PageSettings.Margins.Top * 10
            dr("Bottom") = m_dlgPageSet.PageSettings.Margins.Bottom * 10
            dr("PrinterName") = m_PrinterName
            dr("PaperSourceName") = m_PaperSourceName
            ' Records the time of this save.
            dr("Update") = Now()
            ' A found row is already in the table and only needs its changes accepted; a new row
            ' must be added to be written.
            If isInsert Then
                '新規データならば行追加
                dt.Rows.Add(dr)
            Else
                'データ更新
                dr.AcceptChanges()
            End If

            '設定をXMLファイルに保存
            sw = New System.IO.StreamWriter(m_AppPath & "PrintSetting.xml", False, System.Text.Encoding.Default)
            ' Overwrites the whole file with every row plus its schema, so other reports' rows are
            ' preserved.
            ds.WriteXml(sw, System.Data.XmlWriteMode.WriteSchema)
            sw.Close()

            ' Reached only after the write and close succeed.
            Save_Setting = True

        Catch ex As Exception
            '例外発生：エラーメッセージを出力
            MessageBox.Show("余白設定保存中にエラーが発生しました" & vbCrLf & _
                            "[" & ex.Message & "]", _
                            "設定保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            ' Disposes the writer even when an error occurred before or during the write.
            If Not IsNothing(sw) Then sw.Dispose()
            sw = Nothing
            If Not IsNothing(dt) Then dt.Dispose()
            If Not IsNothing(ds) Then ds.Dispose()
        End Try

    End Function

    '''--------------------------------------------------------------------------------------------------
    '''<summary>
    '''保存された余白設定の読込処理
    '''</summary>
    '''<param name=""></param>
    '''<returns></returns>
    '''<remarks></remarks>
    '''--------------------------------------------------------------------------------------------------
    Private Function Load_Setting() As Boolean

        ' Load_Setting fills the fields that Load then applies.
        Dim ds As New DataSet("印刷設定")
        Dim dt As DataTable
        Dim dr As DataRow

        ' False is left on both the missing-file and the error paths, so Load skips applying
        ' stored values in either case.
        Load_Setting = False

        ' A missing file ends quietly; any other failure, including a table without a primary key,
        ' shows a message.
        Try
            'LoadXMLファイル
            Using sr As New System.IO.StreamReader(m_AppPath & "PrintSetting.xml", System.Text.Encoding.Default)
                'XMLデータの読み取り
                ds.ReadXml(sr)
                ' The first table is assumed to be the settings table written by Save_Setting.
                dt = ds.Tables(0)
                sr.Close()
            End Using

            '該当レポートIDの検索
            dr = dt.Rows.Find(m_ReportID)
            '該当データがある場合のみ設定取得
            If Not IsNothing(dr) Then
                ' Values come back as objects and are converted to the field types implicitly.
                m_PaperKind = dr("PaperKind")
                m_Landscape = dr("LandScape")
                ' Margins are stored multiplied by 10.
                m_MarginLeft = dr("Left") / 10
                ' Division yields a fraction that is rounded on assignment to Integer, so a stored
                ' 255 becomes 26 under the language's round-half-to-even conversion.
                m_MarginRight = dr("Right") / 10
                m_MarginTop = dr("Top") / 10
                m_MarginBottom = dr("Bottom") / 10

                ' Column count decides what is read: 8 to 10 columns read paper height and width,
                ' more than 10 read them and printer and tray, fewer fall back to zero sizes and the
                ' default printer.
                If dt.Columns.Count > 7 And dt.Columns.Count < 11 Then
                    '保存データ数が８～１０の場合
                    m_PaperHeight = dr("PaperHeight")
                    m_PaperWidth = dr("PaperWidth")

                ElseIf dt.Columns.Count > 10 Then
                    ' Files with 11 or more columns also carry printer and tray names.
                    m_PaperHeight = dr("PaperHeight")
                    m_PaperWidth = dr("PaperWidth")
                    'プリンタ設定を取得
                    m_PrinterName = dr("PrinterName")
                    m_PaperSourceName = dr("PaperSourceName")

                Else
                    '保存データがない場合
                    m_PaperHeight = 0
                    m_PaperWidth = 0
                    'デフォルトのプリンタ設定値を取得
                    m_PrinterName = m_dlgPageSet.PageSettings.PrinterSettings.DefaultPageSettings.PrinterSettings.PrinterName
                    ' Tables with fewer than 8 columns take the printer and tray of the current
                    ' default settings.
                    m_PaperSourceName = m_dlgPageSet.PageSettings.PrinterSettings.DefaultPageSettings.PaperSource.SourceName

                End If

            End If
            ' True is returned even when no row matched, so Load still applies the current field
            ' values.
            dt.Dispose()

            Load_Setting = True

        Catch ex As System.IO.FileNotFoundException
            '読込ファイルがない場合（毎回発生するため処理は抜ける）


        Catch ex As Exception
            '例外発生：エラーメッセージを出力
            MessageBox.Show("余白設定読込中にエラーが発生しました" & vbCrLf & _
                            "[" & ex.Message & "]", _
                            "設定保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
        ' Released on every path after the Try block ends.
        ds.Dispose()

    End Function

    ''' <summary>
    ''' ダイアログ出力設定を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_DialogDotNet() As Boolean
        ' The file is read without a DataSet name, which the lookup below does not need.
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dr As DataRow

        ' False is the result whenever the file, the table, its key or the special row is missing.
        Get_DialogDotNet = False

        ' Any exception here, including a missing file, counts as "no setting" and shows no
        ' message.
        Try
            'LoadXMLファイル
            Using sr As New System.IO.StreamReader(m_AppPath & "PrintSetting.xml", System.Text.Encoding.Default)
                'XMLデータの読み取り
                ds.ReadXml(sr)
                ' The lookup below relies on the same primary-key column as the per-report rows.
                dt = ds.Tables(0)
                sr.Close()
            End Using

            'ダイアログ出力設定の検索
            dr = dt.Rows.Find("ダイアログ出力設定")
            '該当データがある場合のみ設定取得
            If Not IsNothing(dr) Then
                ' A reserved row keyed "ダイアログ出力設定" reuses the PaperKind column as a flag: the
                ' stored value "1" gives True, and anything else gives False.
                Get_DialogDotNet = dr("PaperKind").ToString = "1"
            End If
            ' Disposes the table only on the success path; the DataSet itself is not disposed
            ' here.
            dt.Dispose()

        Catch ex As Exception
            '例外発生：設定なしとして扱う
            Get_DialogDotNet = False

        Finally

        End Try

    End Function

#End Region

End Class
