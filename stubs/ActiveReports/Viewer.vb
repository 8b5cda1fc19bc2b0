' Stand-in for the ActiveReports viewer control (not available here): shows the pages of a
' document and a toolbar of the tools the caller adds. Only the members LengthWise calls or sets.
Namespace DataDynamics.ActiveReports.Toolbar

    Public Class Button
        Public Caption As String
        Public Id As Integer
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Public ReadOnly Tool As Button

        Public Sub New(ByVal Tool As Button)
            Me.Tool = Tool
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Viewer

    Public Enum ViewType
        Normal
    End Enum

    ''' <summary>
    ''' This stub stores these values but never reads them, so pages are always drawn in one column
    ''' from the top, whereas the ActiveReports viewer uses the current page and the multiple-page
    ''' rows and columns to choose what it shows.
    ''' </summary>
    Public Class ReportViewerSettings
        Public CurrentPage As Integer
        Public MultiplePageCols As Integer
        Public MultiplePageRows As Integer
        Public ViewType As ViewType
    End Class

    Public Class TableOfContentsSettings
        Public Text As String
        Public Width As Integer
    End Class

    ''' <summary>
    ''' The viewer's toolbar: each tool added becomes a button that raises the viewer's ToolClick.
    ''' </summary>
    Public Class ViewerToolbar
        Public ReadOnly Tools As New ToolCollection
        Friend ReadOnly Strip As New ToolStrip

        Public Property Font() As Font
            Get
                Return Strip.Font
            End Get
            Set(ByVal value As Font)
                Strip.Font = value
            End Set
        End Property
    End Class

    Public Class ToolCollection
        Inherits System.Collections.ObjectModel.Collection(Of Toolbar.Button)
        Friend Event ToolAdded(ByVal Tool As Toolbar.Button)

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Toolbar.Button)
            MyBase.InsertItem(index, item)
            RaiseEvent ToolAdded(item)
        End Sub
    End Class

    Public Class Viewer
        Inherits UserControl

        Public Event ToolClick As EventHandler(Of Toolbar.ToolClickEventArgs)
        Public ReadOnly ReportViewer As New ReportViewerSettings
        Public ReadOnly TableOfContents As New TableOfContentsSettings
        Public ReadOnly Toolbar As New ViewerToolbar
        Private WithEvents Tools As ToolCollection = Toolbar.Tools
        Private ReadOnly PagePanel As New Panel
        Private m_Document As Document.Document
        Private Const PageWidth As Integer = 816, PageHeight As Integer = 1056, Gap As Integer = 16

        Public Sub New()
            PagePanel.Dock = DockStyle.Fill
            PagePanel.AutoScroll = True
            PagePanel.BackColor = SystemColors.AppWorkspace
            AddHandler PagePanel.Paint, AddressOf PaintPages
            Toolbar.Strip.Dock = DockStyle.Top
            Controls.Add(PagePanel)
            Controls.Add(Toolbar.Strip)
        End Sub

        Public Property Document() As Document.Document
            Get
                Return m_Document
            End Get
            Set(ByVal value As Document.Document)
                m_Document = value
                PagePanel.AutoScrollMinSize = New Size(PageWidth + 2 * Gap, value.Pages.Count * (PageHeight + Gap) + Gap)
                PagePanel.Invalidate()
            End Set
        End Property

        Private Sub Tools_ToolAdded(ByVal Tool As Toolbar.Button) Handles Tools.ToolAdded
            Toolbar.Strip.Items.Add(Tool.Caption, Nothing, Sub() RaiseEvent ToolClick(Me, New Toolbar.ToolClickEventArgs(Tool)))
        End Sub

        Private Sub PaintPages(ByVal sender As Object, ByVal e As PaintEventArgs)
            If m_Document Is Nothing Then Return
            For I As Integer = 0 To m_Document.Pages.Count - 1
                Dim PageRect As New Rectangle(Gap + PagePanel.AutoScrollPosition.X, Gap + I * (PageHeight + Gap) + PagePanel.AutoScrollPosition.Y, PageWidth, PageHeight)
                e.Graphics.FillRectangle(Brushes.White, PageRect)
                e.Graphics.DrawRectangle(Pens.Black, PageRect)
                ActiveReports.Document.Document.DrawPage(m_Document.Pages(I), e.Graphics, New Point(PageRect.X + 48, PageRect.Y + 48))
            Next
        End Sub
    End Class

End Namespace
