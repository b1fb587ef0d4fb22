' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' RibbonButton: a button of a panel. The ribbon shows it as a real Button (Host), which follows
' Text, Image and Enabled at once; Click is raised only while the button is enabled.

Imports System.Collections.Generic
Imports System.Drawing

Namespace System.Windows.Forms

    Public Class RibbonButton

        Friend Const ImageSide As Integer = 32
        Friend Const HostHeight As Integer = 72

        Private ReadOnly _dropDownItems As New List(Of RibbonButton)
        Private _text As String = ""
        Private _image As Image
        Private _smallImage As Image
        Private _enabled As Boolean = True
        Private _host As Button

        Public Event Click As EventHandler

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
                UpdateHost()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                UpdateHost()
            End Set
        End Property

        Public Property SmallImage As Image
            Get
                Return _smallImage
            End Get
            Set(value As Image)
                _smallImage = value
                UpdateHost()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If _host IsNot Nothing AndAlso Not _host.IsDisposed Then _host.Enabled = value
            End Set
        End Property

        Public Property MinimumSize As Size
        Public Property MaxSizeMode As RibbonElementSizeMode

        Public ReadOnly Property DropDownItems As List(Of RibbonButton)
            Get
                Return _dropDownItems
            End Get
        End Property

        ' The real Button that shows this item now (Nothing while its tab is not shown).
        Friend ReadOnly Property Host As Button
            Get
                Return _host
            End Get
        End Property

        ' Makes a new Button for this item; the ribbon disposes the previous one with its panel.
        Friend Function CreateHost(font As Font) As Button
            _host = New Button()
            _host.Font = font
            _host.FlatStyle = FlatStyle.Flat
            _host.FlatAppearance.BorderSize = 0
            _host.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 231, 162)
            _host.BackColor = Color.Transparent
            _host.TextImageRelation = TextImageRelation.ImageAboveText
            _host.ImageAlign = ContentAlignment.TopCenter
            _host.TextAlign = ContentAlignment.BottomCenter
            _host.Margin = New Padding(1)
            _host.Enabled = _enabled
            AddHandler _host.Click, AddressOf Host_Click
            UpdateHost()
            Return _host
        End Function

        Private Sub UpdateHost()
            If _host Is Nothing OrElse _host.IsDisposed Then Return
            _host.Text = _text
            Dim old As Image = _host.Image
            _host.Image = ScaledImage(If(_image, _smallImage), ImageSide)
            If old IsNot Nothing Then old.Dispose()
            Dim textWidth As Integer = TextRenderer.MeasureText(_text, _host.Font).Width + 12
            _host.Size = New Size(Math.Max(Math.Max(56, MinimumSize.Width), Math.Min(textWidth, 110)), HostHeight)
        End Sub

        Private Sub Host_Click(sender As Object, e As EventArgs)
            If _enabled Then OnClick(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ' A copy of img that fits in side x side pixels (never enlarged), or Nothing.
        Friend Shared Function ScaledImage(img As Image, side As Integer) As Image
            If img Is Nothing Then Return Nothing
            Dim scale As Double = Math.Min(1.0, Math.Min(side / img.Width, side / img.Height))
            Dim w As Integer = Math.Max(1, CInt(img.Width * scale))
            Dim h As Integer = Math.Max(1, CInt(img.Height * scale))
            Dim bmp As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(img, 0, 0, w, h)
            End Using
            Return bmp
        End Function

    End Class

End Namespace
