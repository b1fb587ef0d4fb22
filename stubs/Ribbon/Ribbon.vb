' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' Ribbon: the control docked at the top of the main window. It holds real child controls: a header
' strip (the orb button and one button per tab) and a row of panels, each with its buttons and its
' caption, that scrolls sideways when it is wider than the window; only the active tab's panels
' are visible. The designer fills Tabs after construction, so
' the display is built when the handle is created.

Imports System.Collections.Generic
Imports System.Drawing

Namespace System.Windows.Forms

    Public Class Ribbon
        Inherits Control

        Private Const RibbonHeight As Integer = 128
        Private Const HeaderHeight As Integer = 26
        Private Const CaptionHeight As Integer = 16
        ' Room under the panels for the row's scroll bar.
        Private Shared ReadOnly ScrollHeight As Integer = SystemInformation.HorizontalScrollBarHeight

        Private Shared ReadOnly BackBlue As Color = Color.FromArgb(223, 236, 255)
        Private Shared ReadOnly HeaderBlue As Color = Color.FromArgb(191, 215, 245)
        Private Shared ReadOnly PanelBlue As Color = Color.FromArgb(236, 244, 255)
        Private Shared ReadOnly CaptionBlue As Color = Color.FromArgb(200, 221, 246)
        Private Shared ReadOnly OrbBlue As Color = Color.FromArgb(43, 87, 154)

        Private ReadOnly _tabs As New List(Of RibbonTab)
        Private ReadOnly _orbDropDown As New RibbonOrbDropDown()
        Private ReadOnly _header As New FlowLayoutPanel()
        Private ReadOnly _body As New FlowLayoutPanel()
        Private ReadOnly _orb As New Button()
        Private _orbMenu As ContextMenuStrip
        Private _orbImage As Image
        Private _activeIndex As Integer
        Private _builtTabs As Integer

        Public Event ActiveTabChanged As EventHandler

        Public Sub New()
            Dock = DockStyle.Top
            Height = RibbonHeight + ScrollHeight
            BackColor = BackBlue

            _body.Dock = DockStyle.Fill
            _body.WrapContents = False
            _body.AutoScroll = True
            _body.Padding = New Padding(2)
            _body.BackColor = BackBlue

            _header.Dock = DockStyle.Top
            _header.Height = HeaderHeight
            _header.WrapContents = False
            _header.BackColor = HeaderBlue
            _header.Padding = New Padding(0)

            _orb.FlatStyle = FlatStyle.Flat
            _orb.FlatAppearance.BorderSize = 0
            _orb.BackColor = OrbBlue
            _orb.Size = New Size(46, HeaderHeight)
            _orb.Margin = New Padding(0, 0, 6, 0)
            AddHandler _orb.Click, AddressOf Orb_Click

            ' Docking runs from the last control added: the header takes the top, the body the rest.
            Controls.Add(_body)
            Controls.Add(_header)
        End Sub

        Public Property CaptionBarVisible As Boolean
        Public Property Minimized As Boolean
        Public Property OrbStyle As RibbonOrbStyle
        Public Property RibbonTabFont As Font
        Public Property TabsMargin As Padding
        Public Property ThemeColor As RibbonTheme

        Public Property OrbImage As Image
            Get
                Return _orbImage
            End Get
            Set(value As Image)
                _orbImage = value
                Dim old As Image = _orb.Image
                _orb.Image = RibbonButton.ScaledImage(value, 20)
                If old IsNot Nothing Then old.Dispose()
            End Set
        End Property

        Public ReadOnly Property Tabs As List(Of RibbonTab)
            Get
                Return _tabs
            End Get
        End Property

        Public ReadOnly Property OrbDropDown As RibbonOrbDropDown
            Get
                Return _orbDropDown
            End Get
        End Property

        ' The tab whose panels are shown (the first one until another is chosen).
        Public Property ActiveTab As RibbonTab
            Get
                If _activeIndex >= 0 AndAlso _activeIndex < _tabs.Count Then Return _tabs(_activeIndex)
                Return Nothing
            End Get
            Set(value As RibbonTab)
                Dim i As Integer = _tabs.IndexOf(value)
                If i >= 0 Then SetActiveIndex(i)
            End Set
        End Property

        Public Sub ActivateNextTab()
            SetActiveIndex(_activeIndex + 1)
        End Sub

        Public Sub ActivatePreviousTab()
            SetActiveIndex(_activeIndex - 1)
        End Sub

        Protected Overridable Sub OnActiveTabChanged(e As EventArgs)
            RaiseEvent ActiveTabChanged(Me, e)
        End Sub

        Private Sub SetActiveIndex(index As Integer)
            If _tabs.Count = 0 Then Return
            index = Math.Max(0, Math.Min(_tabs.Count - 1, index))
            If index = _activeIndex Then Return
            _activeIndex = index
            ShowActiveTab()
            OnActiveTabChanged(EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If _builtTabs <> _tabs.Count Then BuildDisplay()
        End Sub

        ' The ribbon keeps its own height whatever size the designer gives it.
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, RibbonHeight + ScrollHeight, specified)
        End Sub

        ' Builds the tab headers and every tab's panels from Tabs (nothing is disposed on a tab
        ' change, so a button may change the active tab from its own Click).
        Private Sub BuildDisplay()
            SuspendLayout()
            ClearControls(_header.Controls, _orb)
            ClearControls(_body.Controls, Nothing)
            _header.Controls.Add(_orb)
            If _orb.Image Is Nothing Then _orb.Text = "Menu" Else _orb.Text = ""
            For i As Integer = 0 To _tabs.Count - 1
                _header.Controls.Add(CreateHeader(i))
                For Each p As RibbonPanel In _tabs(i).Panels
                    _body.Controls.Add(CreateGroup(p, i))
                Next
            Next
            _builtTabs = _tabs.Count
            ShowActiveTab()
            ResumeLayout(True)
        End Sub

        ' Marks the active header and shows only the active tab's panels.
        Private Sub ShowActiveTab()
            If _builtTabs = 0 Then Return
            _body.SuspendLayout()
            For Each c As Control In _header.Controls
                If c Is _orb Then Continue For
                Dim active As Boolean = CInt(c.Tag) = _activeIndex
                Dim b As Button = DirectCast(c, Button)
                b.FlatAppearance.BorderSize = If(active, 1, 0)
                b.BackColor = If(active, BackBlue, HeaderBlue)
            Next
            For Each c As Control In _body.Controls
                c.Visible = CInt(c.Tag) = _activeIndex
            Next
            _body.ResumeLayout(True)
        End Sub

        Private Shared Sub ClearControls(controls As Control.ControlCollection, keep As Control)
            For i As Integer = controls.Count - 1 To 0 Step -1
                Dim c As Control = controls(i)
                controls.RemoveAt(i)
                If c IsNot keep Then c.Dispose()
            Next
        End Sub

        Private Function CreateHeader(index As Integer) As Button
            Dim b As New Button()
            b.Tag = index
            b.Text = _tabs(index).Text
            b.Font = If(RibbonTabFont, Font)
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderColor = Color.SteelBlue
            b.AutoSize = True
            b.AutoSizeMode = AutoSizeMode.GrowAndShrink
            b.Height = HeaderHeight
            b.Margin = New Padding(0, 0, 2, 0)
            AddHandler b.Click, Sub() SetActiveIndex(index)
            Return b
        End Function

        ' One ribbon panel: its buttons in a row, its caption under them.
        Private Function CreateGroup(panel As RibbonPanel, tabIndex As Integer) As Control
            Dim group As New Panel()
            group.Tag = tabIndex
            group.BackColor = PanelBlue
            group.BorderStyle = BorderStyle.FixedSingle
            group.Margin = New Padding(2, 1, 2, 1)
            group.Height = RibbonHeight - HeaderHeight - 8

            Dim items As New FlowLayoutPanel()
            items.Dock = DockStyle.Fill
            items.WrapContents = False
            items.Padding = New Padding(1)

            Dim caption As New Label()
            caption.Dock = DockStyle.Bottom
            caption.Height = CaptionHeight
            caption.Text = panel.Text
            caption.TextAlign = ContentAlignment.MiddleCenter
            caption.BackColor = CaptionBlue
            caption.Font = New Font(Font.FontFamily, 7.5!)

            Dim width As Integer = 4
            For Each item As RibbonButton In panel.Items
                Dim host As Button = item.CreateHost(Font)
                items.Controls.Add(host)
                width += host.Width + host.Margin.Horizontal
                ' A button whose text changes later widens or narrows its panel.
                AddHandler host.SizeChanged, Sub() group.Width = GroupWidth(items, caption)
            Next
            group.Width = Math.Max(width, TextRenderer.MeasureText(caption.Text, caption.Font).Width + 12)

            group.Controls.Add(items)
            group.Controls.Add(caption)
            Return group
        End Function

        Private Shared Function GroupWidth(items As FlowLayoutPanel, caption As Label) As Integer
            Dim width As Integer = 4
            For Each c As Control In items.Controls
                width += c.Width + c.Margin.Horizontal
            Next
            Return Math.Max(width, TextRenderer.MeasureText(caption.Text, caption.Font).Width + 12)
        End Function

        ' The orb opens a menu of OrbDropDown.MenuItems; choosing one raises its Click.
        Private Sub Orb_Click(sender As Object, e As EventArgs)
            If _orbMenu IsNot Nothing Then _orbMenu.Dispose()
            _orbMenu = New ContextMenuStrip()
            For Each item As RibbonOrbMenuItem In _orbDropDown.MenuItems
                Dim menuItem As New ToolStripMenuItem(item.Text, RibbonButton.ScaledImage(If(item.Image, item.SmallImage), 24))
                menuItem.ImageScaling = ToolStripItemImageScaling.None
                Dim chosen As RibbonOrbMenuItem = item
                AddHandler menuItem.Click, Sub() chosen.PerformClick()
                _orbMenu.Items.Add(menuItem)
            Next
            _orbMenu.Show(_orb, New Point(0, _orb.Height))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                If _orbMenu IsNot Nothing Then _orbMenu.Dispose()
                _orbDropDown.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
