<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dia_印刷プレビュー
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.arv_プレビュー = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        Me.SuspendLayout()
        '
        'arv_プレビュー
        '
        Me.arv_プレビュー.CurrentPage = 0
        Me.arv_プレビュー.Dock = System.Windows.Forms.DockStyle.Fill
        Me.arv_プレビュー.Location = New System.Drawing.Point(0, 0)
        Me.arv_プレビュー.Name = "arv_プレビュー"
        Me.arv_プレビュー.PreviewPages = 0
        CType(Me.arv_プレビュー.Sidebar.ParametersPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).ContextMenu = Nothing
        Me.arv_プレビュー.Sidebar.ParametersPanel.Text = "パラメータ"
        CType(Me.arv_プレビュー.Sidebar.ParametersPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).Width = 200
        CType(Me.arv_プレビュー.Sidebar.SearchPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).ContextMenu = Nothing
        Me.arv_プレビュー.Sidebar.SearchPanel.Text = "検索"
        CType(Me.arv_プレビュー.Sidebar.SearchPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).Width = 200
        CType(Me.arv_プレビュー.Sidebar.ThumbnailsPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).ContextMenu = Nothing
        Me.arv_プレビュー.Sidebar.ThumbnailsPanel.Text = "サムネイル"
        CType(Me.arv_プレビュー.Sidebar.ThumbnailsPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).Width = 200
        Me.arv_プレビュー.Sidebar.TocPanel.ContextMenu = Nothing
        Me.arv_プレビュー.Sidebar.TocPanel.Text = "見出しマップラベル"
        CType(Me.arv_プレビュー.Sidebar.TocPanel, GrapeCity.ActiveReports.Viewer.Win.SidebarPanel).Width = 200
        Me.arv_プレビュー.Sidebar.Width = 200
        Me.arv_プレビュー.Size = New System.Drawing.Size(1272, 741)
        Me.arv_プレビュー.TabIndex = 0
        '
        'Dia_印刷プレビュー
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1272, 741)
        Me.Controls.Add(Me.arv_プレビュー)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "Dia_印刷プレビュー"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷プレビュー"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents arv_プレビュー As GrapeCity.ActiveReports.Viewer.Win.Viewer
End Class
