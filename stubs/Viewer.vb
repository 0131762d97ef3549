' Stand-in for the report engine's viewer control (the engine is not served here): a toolbar with
' page back, page forward and print, a sidebar of empty panels (not shown), and the current page
' painted as a white sheet with its text.
Imports System.Drawing
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports.Document

Namespace GrapeCity.ActiveReports.Viewer.Win

    Public Class Viewer
        Inherits UserControl

        Private m_Document As SectionDocument
        Private m_CurrentPage As Integer

        Public ReadOnly Property Toolbar As New ViewerToolbar
        Public ReadOnly Property Sidebar As New ViewerSidebar
        Public ReadOnly Property ReportViewer As New PageView(Me)
        Public Property PreviewPages As Integer

        Public Sub New()
            Toolbar.ToolStrip.Items.Add("前のページ", Nothing, Sub() CurrentPage -= 1)
            Toolbar.ToolStrip.Items.Add("次のページ", Nothing, Sub() CurrentPage += 1)
            Toolbar.ToolStrip.Items.Add("印刷", Nothing, Sub() If m_Document IsNot Nothing Then m_Document.Print(True, True, False))
            ReportViewer.Dock = DockStyle.Fill
            Controls.Add(ReportViewer)
            Controls.Add(Toolbar.ToolStrip)
        End Sub

        ''' <summary>The document shown; setting it shows its first page.</summary>
        Public Property Document As SectionDocument
            Get
                Return m_Document
            End Get
            Set(value As SectionDocument)
                m_Document = value
                CurrentPage = 0
            End Set
        End Property

        ''' <summary>Index of the page shown, kept within the document's pages.</summary>
        Public Property CurrentPage As Integer
            Get
                Return m_CurrentPage
            End Get
            Set(value As Integer)
                Dim count As Integer = If(m_Document Is Nothing, 0, m_Document.Pages.Count)
                m_CurrentPage = Math.Max(0, Math.Min(value, count - 1))
                ReportViewer.Invalidate()
            End Set
        End Property
    End Class

    Public Class ViewerToolbar
        Public ReadOnly Property ToolStrip As New ToolStrip
    End Class

    Public Class ViewerSidebar
        Inherits Panel

        Public ReadOnly Property ParametersPanel As New SidebarPanel
        Public ReadOnly Property SearchPanel As New SidebarPanel
        Public ReadOnly Property ThumbnailsPanel As New SidebarPanel
        Public ReadOnly Property TocPanel As New SidebarPanel
    End Class

    Public Class SidebarPanel
        Inherits Panel
    End Class

    ''' <summary>Paints the viewer's current page.</summary>
    Public Class PageView
        Inherits Control

        Private ReadOnly m_Viewer As Viewer

        ''' <summary>-2 fits the whole page; otherwise the scale, 1 for full size.</summary>
        Public Property Zoom As Single = 1

        Friend Sub New(viewer As Viewer)
            m_Viewer = viewer
            BackColor = Color.Gray
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim doc As SectionDocument = m_Viewer.Document
            If doc Is Nothing OrElse doc.Pages.Count = 0 Then Return
            Dim settings As Printing.PageSettings = doc.Printer.SizedPageSettings()
            Dim paper As Printing.PaperSize = settings.PaperSize
            Dim sheet As New Rectangle(0, 0, paper.Width, paper.Height)
            If settings.Landscape Then sheet.Size = New Size(paper.Height, paper.Width)
            Dim scale As Single = Zoom * e.Graphics.DpiX / 100
            If Zoom = -2 Then scale = Math.Min((Width - 20) / sheet.Width, (Height - 20) / sheet.Height)
            e.Graphics.TranslateTransform(10, 10)
            e.Graphics.ScaleTransform(scale, scale)
            e.Graphics.FillRectangle(Brushes.White, sheet)
            With settings.Margins
                sheet = Rectangle.FromLTRB(.Left, .Top, sheet.Width - .Right, sheet.Height - .Bottom)
            End With
            doc.Pages(m_Viewer.CurrentPage).Draw(e.Graphics, sheet)
        End Sub
    End Class

End Namespace
