' Stand-in for the MDI tab control library behind Form1.TabControl1 and Form1.TabControl2 (no
' registry serves it), written from the callers. As top-level classes of the program
' (teldalin.TabControl, teldalin.TabPage) they win over System.Windows.Forms' TabControl/TabPage.
' - TabPages.Add(form) hosts the form in a new tab page (not top level, no border, filling the page),
'   shows it, brings the page to the front and returns the page.
' - TabPages.SetToTabPackShow(page) brings that page to the front; Nothing or a page already gone is
'   ignored.
' - A click on a header selects its page; the header's close button (TabCloseButtonVisible) closes
'   the form. Whenever a hosted form closes (the button or its own Close()), its FormClosing and
'   FormClosed handlers run and its page goes away.
' - The designer's appearance properties are kept; the header colours, heights, widths, offsets,
'   close-button look and the GetTabRegion shape are used for drawing. The drop button and menu
'   properties (DropButtonVisible, ControlButton*, MenuRenderer, RenderMode) are only kept.
Public Class TabControl
    Inherits System.Windows.Forms.UserControl

    Public Enum Weight
        Strong
        Medium
        Soft
    End Enum

    ''' <summary>Raised for each header before it is drawn. Points is the outline of the header
    ''' (header coordinates, from bottom left round to bottom right); a handler may change it.</summary>
    Public Class GetTabRegionEventArgs
        Inherits EventArgs
        Public Property Points As Point()
        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
        Public ReadOnly Property Selected As Boolean
        Public Sub New(ByVal points As Point(), ByVal width As Integer, ByVal height As Integer, ByVal selected As Boolean)
            Me.Points = points : _Width = width : _Height = height : _Selected = selected
        End Sub
    End Class

    Public Event GetTabRegion(ByVal sender As Object, ByVal e As GetTabRegionEventArgs)

    Public Class TabPageCollection
        Private ReadOnly _owner As TabControl
        Friend ReadOnly List As New List(Of TabPage)
        Friend Sub New(ByVal owner As TabControl)
            _owner = owner
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As TabPage
            Get
                Return List(index)
            End Get
        End Property
        Public Function Add(ByVal form As System.Windows.Forms.Form) As TabPage
            Return _owner.AddPage(form)
        End Function
        Public Sub SetToTabPackShow(ByVal page As TabPage)
            If page IsNot Nothing AndAlso List.Contains(page) Then _owner.SelectPage(page)
        End Sub
    End Class

    Public ReadOnly Property TabPages As TabPageCollection
    Private _selected As TabPage
    Private _hotClose As TabPage

    Public Sub New()
        _TabPages = New TabPageCollection(Me)
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

#Region "Appearance (designer properties)"
    ' The six colours Form1 changes with the skin repaint at once.
    Private _backHigh As Color = Color.White, _backLow As Color = SystemColors.Control
    Private _tabHigh As Color = Color.White, _tabLow As Color = SystemColors.Control
    Private _tabHighOff As Color = SystemColors.Control, _tabLowOff As Color = SystemColors.ControlDark
    Public Property BackHighColor As Color
        Get
            Return _backHigh
        End Get
        Set(ByVal value As Color)
            _backHigh = value
            Invalidate()
        End Set
    End Property
    Public Property BackLowColor As Color
        Get
            Return _backLow
        End Get
        Set(ByVal value As Color)
            _backLow = value
            Invalidate()
        End Set
    End Property
    Public Property TabBackHighColor As Color
        Get
            Return _tabHigh
        End Get
        Set(ByVal value As Color)
            _tabHigh = value
            Invalidate()
        End Set
    End Property
    Public Property TabBackLowColor As Color
        Get
            Return _tabLow
        End Get
        Set(ByVal value As Color)
            _tabLow = value
            Invalidate()
        End Set
    End Property
    ''' <summary>Colours of the headers that are not selected (Form1: 取消选中后).</summary>
    Public Property TabBackHighColorDisabled As Color
        Get
            Return _tabHighOff
        End Get
        Set(ByVal value As Color)
            _tabHighOff = value
            Invalidate()
        End Set
    End Property
    Public Property TabBackLowColorDisabled As Color
        Get
            Return _tabLowOff
        End Get
        Set(ByVal value As Color)
            _tabLowOff = value
            Invalidate()
        End Set
    End Property
    Public Property BorderColor As Color = SystemColors.ControlDarkDark
    Public Property BorderColorDisabled As Color = SystemColors.ControlDark
    Public Property ForeColorDisabled As Color = SystemColors.ControlText
    Public Property ControlButtonBackHighColor As Color = SystemColors.GradientInactiveCaption
    Public Property ControlButtonBackLowColor As Color = SystemColors.GradientInactiveCaption
    Public Property ControlButtonBorderColor As Color = SystemColors.HotTrack
    Public Property ControlButtonForeColor As Color = SystemColors.ControlText
    Public Property DropButtonVisible As Boolean = True
    Public Property MenuRenderer As ToolStripRenderer
    Public Property RenderMode As ToolStripRenderMode = ToolStripRenderMode.ManagerRenderMode
    Public Property SmoothingMode As System.Drawing.Drawing2D.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
    Public Property TabBorderEnhanced As Boolean
    Public Property TabBorderEnhanceWeight As Weight = Weight.Medium
    Public Property TabGlassGradient As Boolean
    Public Property TabCloseButtonVisible As Boolean = True
    Public Property TabCloseButtonSize As Size = New Size(17, 17)
    Public Property TabCloseButtonImage As Image
    Public Property TabCloseButtonImageDisabled As Image
    Public Property TabCloseButtonImageHot As Image
    Public Property TabCloseButtonBackHighColor As Color = Color.IndianRed
    Public Property TabCloseButtonBackHighColorDisabled As Color = Color.LightGray
    Public Property TabCloseButtonBackHighColorHot As Color = Color.LightCoral
    Public Property TabCloseButtonBackLowColor As Color = Color.Firebrick
    Public Property TabCloseButtonBackLowColorDisabled As Color = Color.DarkGray
    Public Property TabCloseButtonBackLowColorHot As Color = Color.IndianRed
    Public Property TabCloseButtonBorderColor As Color = Color.DarkRed
    Public Property TabCloseButtonBorderColorDisabled As Color = Color.Gray
    Public Property TabCloseButtonBorderColorHot As Color = Color.Firebrick
    Public Property TabCloseButtonForeColor As Color = Color.White
    Public Property TabCloseButtonForeColorDisabled As Color = Color.White
    Public Property TabCloseButtonForeColorHot As Color = Color.White
    Public Property TabHeight As Integer = 24
    Public Property TabIconSize As Size = New Size(16, 16)
    Public Property TabMaximumWidth As Integer = 200
    Public Property TabMinimumWidth As Integer = 100
    ''' <summary>Gap between neighbouring headers (negative: they overlap).</summary>
    Public Property TabOffset As Integer = 3
    Public Property TabPadLeft As Integer = 5
    Public Property TabTop As Integer = 3
#End Region

    Private ReadOnly Property HeaderHeight As Integer
        Get
            Return TabTop + TabHeight + 1
        End Get
    End Property

    Friend Function AddPage(ByVal form As System.Windows.Forms.Form) As TabPage
        Dim page As New TabPage(form)
        TabPages.List.Add(page)
        Controls.Add(page)
        AddHandler form.FormClosed, Sub() RemovePage(page)
        AddHandler form.Disposed, Sub() RemovePage(page)
        AddHandler form.TextChanged, Sub() Invalidate()
        PerformLayout()
        form.Show()
        SelectPage(page)
        Return page
    End Function

    Friend Sub SelectPage(ByVal page As TabPage)
        _selected = page
        page.Visible = True
        page.BringToFront()
        For Each p In TabPages.List
            If p IsNot page Then p.Visible = False
        Next
        Invalidate()
    End Sub

    Private Sub RemovePage(ByVal page As TabPage)
        Dim i = TabPages.List.IndexOf(page)
        If i < 0 Then Return
        TabPages.List.RemoveAt(i)
        If _hotClose Is page Then _hotClose = Nothing
        If _selected Is page Then
            _selected = Nothing
            If TabPages.Count > 0 Then SelectPage(TabPages(Math.Min(i, TabPages.Count - 1)))
        End If
        Controls.Remove(page)
        ' The form may still be inside its own closing; the empty page goes once that is over.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf page.Dispose)) Else page.Dispose()
        Invalidate()
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        For Each p In TabPages.List
            p.SetBounds(0, HeaderHeight, Width, Math.Max(0, Height - HeaderHeight))
        Next
    End Sub

    ''' <summary>Header rectangles, one per page: text, icon and close button clamped between the
    ''' minimum and maximum width, shrunk alike when they do not fit.</summary>
    Private Function TabBounds() As Rectangle()
        Dim n = TabPages.Count
        Dim r(n - 1) As Rectangle
        Dim w(n - 1) As Integer
        Dim total = 0
        For i = 0 To n - 1
            w(i) = TextRenderer.MeasureText(TabPages(i).Form.Text, Font).Width + 12 + IconWidth(TabPages(i)) + If(TabCloseButtonVisible, TabCloseButtonSize.Width + 4, 0)
            w(i) = Math.Max(TabMinimumWidth, Math.Min(TabMaximumWidth, w(i)))
            total += w(i) + If(i > 0, TabOffset, 0)
        Next
        Dim room = Width - TabPadLeft * 2
        Dim x = TabPadLeft
        For i = 0 To n - 1
            If total > room Then w(i) = Math.Max(24, (room - TabOffset * (n - 1)) \ n)
            r(i) = New Rectangle(x, TabTop, w(i), TabHeight)
            x += w(i) + TabOffset
        Next
        Return r
    End Function

    Private Function IconWidth(ByVal page As TabPage) As Integer
        If page.Form.ShowIcon AndAlso page.Form.Icon IsNot Nothing AndAlso TabIconSize.Width > 0 Then Return TabIconSize.Width + 4
        Return 0
    End Function

    Private Function CloseRect(ByVal tab As Rectangle) As Rectangle
        Dim s = TabCloseButtonSize
        Return New Rectangle(tab.Right - s.Width - 3, tab.Y + (tab.Height - s.Height) \ 2, s.Width, s.Height)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g = e.Graphics
        Dim head As New Rectangle(0, 0, Width, HeaderHeight)
        If head.Width <= 0 OrElse TabHeight <= 0 Then Return
        g.SmoothingMode = SmoothingMode
        Using b As New Drawing2D.LinearGradientBrush(head, BackHighColor, BackLowColor, 90.0F)
            g.FillRectangle(b, head)
        End Using
        Using p As New Pen(BorderColor)
            g.DrawLine(p, 0, head.Bottom - 1, Width, head.Bottom - 1)
        End Using
        Dim rects = TabBounds()
        Dim sel = -1
        For i = 0 To rects.Length - 1
            If TabPages(i) Is _selected Then sel = i Else DrawTab(g, TabPages(i), rects(i), False)
        Next
        If sel >= 0 Then DrawTab(g, _selected, rects(sel), True)
    End Sub

    Private Sub DrawTab(ByVal g As Graphics, ByVal page As TabPage, ByVal r As Rectangle, ByVal selected As Boolean)
        Dim h = r.Height
        Dim outline = {New Point(0, h), New Point(0, 3), New Point(3, 0), New Point(r.Width - 3, 0), New Point(r.Width, 3), New Point(r.Width, h)}
        Dim args As New GetTabRegionEventArgs(outline, r.Width, h, selected)
        RaiseEvent GetTabRegion(Me, args)
        Dim shape = args.Points.Select(Function(p) New Point(p.X + r.X, p.Y + r.Y)).ToArray()
        Using path As New Drawing2D.GraphicsPath()
            path.AddPolygon(shape)
            Using b As New Drawing2D.LinearGradientBrush(New Rectangle(r.X, r.Y, r.Width, h + 1), If(selected, TabBackHighColor, TabBackHighColorDisabled), If(selected, TabBackLowColor, TabBackLowColorDisabled), 90.0F)
                g.FillPath(b, path)
            End Using
            If TabGlassGradient Then
                Dim state = g.Save()
                g.SetClip(path)
                Using b As New SolidBrush(Color.FromArgb(70, Color.White))
                    g.FillRectangle(b, r.X, r.Y, r.Width, h \ 2)
                End Using
                g.Restore(state)
            End If
        End Using
        If TabBorderEnhanced Then
            Using p As New Pen(Color.FromArgb(If(TabBorderEnhanceWeight = Weight.Soft, 80, If(TabBorderEnhanceWeight = Weight.Medium, 150, 230)), Color.White))
                g.DrawLine(p, r.X + 3, r.Y + 1, r.Right - 3, r.Y + 1)
            End Using
        End If
        Using p As New Pen(If(selected, BorderColor, BorderColorDisabled))
            g.DrawLines(p, shape)
        End Using
        If selected Then
            Using p As New Pen(TabBackLowColor)
                g.DrawLine(p, r.X + 1, r.Bottom, r.Right - 1, r.Bottom)
            End Using
        End If
        Dim x = r.X + 6
        Dim iw = IconWidth(page)
        If iw > 0 Then
            g.DrawIcon(page.Form.Icon, New Rectangle(x, r.Y + (h - TabIconSize.Height) \ 2, TabIconSize.Width, TabIconSize.Height))
            x += iw
        End If
        Dim right = If(TabCloseButtonVisible, CloseRect(r).X - 2, r.Right - 4)
        TextRenderer.DrawText(g, page.Form.Text, Font, New Rectangle(x, r.Y, Math.Max(0, right - x), h), If(selected, ForeColor, ForeColorDisabled),
                              TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
        If TabCloseButtonVisible Then DrawCloseButton(g, CloseRect(r), page Is _hotClose, selected)
    End Sub

    Private Sub DrawCloseButton(ByVal g As Graphics, ByVal c As Rectangle, ByVal hot As Boolean, ByVal selected As Boolean)
        If c.Width <= 0 OrElse c.Height <= 0 Then Return
        Dim img = If(hot, TabCloseButtonImageHot, If(selected, TabCloseButtonImage, TabCloseButtonImageDisabled))
        If img IsNot Nothing Then
            g.DrawImage(img, c)
            Return
        End If
        Dim high = If(hot, TabCloseButtonBackHighColorHot, If(selected, TabCloseButtonBackHighColor, TabCloseButtonBackHighColorDisabled))
        Dim low = If(hot, TabCloseButtonBackLowColorHot, If(selected, TabCloseButtonBackLowColor, TabCloseButtonBackLowColorDisabled))
        Dim border = If(hot, TabCloseButtonBorderColorHot, If(selected, TabCloseButtonBorderColor, TabCloseButtonBorderColorDisabled))
        Dim fore = If(hot, TabCloseButtonForeColorHot, If(selected, TabCloseButtonForeColor, TabCloseButtonForeColorDisabled))
        Using b As New Drawing2D.LinearGradientBrush(c, high, low, 90.0F)
            g.FillRectangle(b, c)
        End Using
        Using p As New Pen(border)
            g.DrawRectangle(p, c.X, c.Y, c.Width - 1, c.Height - 1)
        End Using
        Using p As New Pen(fore, 2)
            g.DrawLine(p, c.X + 5, c.Y + 5, c.Right - 6, c.Bottom - 6)
            g.DrawLine(p, c.Right - 6, c.Y + 5, c.X + 5, c.Bottom - 6)
        End Using
    End Sub

    ''' <summary>Index of the header under the point (the selected one first, as it is drawn on top), or -1.</summary>
    Private Function HitTab(ByVal pt As Point, ByRef rect As Rectangle) As Integer
        Dim rects = TabBounds()
        Dim sel = TabPages.List.IndexOf(_selected)
        If sel >= 0 AndAlso rects(sel).Contains(pt) Then rect = rects(sel) : Return sel
        For i = 0 To rects.Length - 1
            If rects(i).Contains(pt) Then rect = rects(i) : Return i
        Next
        Return -1
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Dim r As Rectangle
        Dim i = HitTab(e.Location, r)
        If e.Button <> MouseButtons.Left OrElse i < 0 Then Return
        Dim page = TabPages(i)
        If TabCloseButtonVisible AndAlso CloseRect(r).Contains(e.Location) Then
            If Not page.Form.IsHandleCreated Then SelectPage(page)
            page.Form.Close()
        Else
            SelectPage(page)
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        Dim r As Rectangle
        Dim i = HitTab(e.Location, r)
        Dim hot = If(TabCloseButtonVisible AndAlso i >= 0 AndAlso CloseRect(r).Contains(e.Location), TabPages(i), Nothing)
        If hot IsNot _hotClose Then _hotClose = hot : Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If _hotClose IsNot Nothing Then _hotClose = Nothing : Invalidate()
    End Sub
End Class

''' <summary>One page of the tab control: a panel holding one form.</summary>
Public Class TabPage
    Inherits System.Windows.Forms.Panel

    Public ReadOnly Property Form As System.Windows.Forms.Form

    Friend Sub New(ByVal form As System.Windows.Forms.Form)
        _Form = form
        Visible = False
        form.TopLevel = False
        form.FormBorderStyle = FormBorderStyle.None
        form.Dock = DockStyle.Fill
        Controls.Add(form)
    End Sub
End Class
