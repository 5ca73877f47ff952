''' <summary>
''' A custom-drawn label shows one of three kinds of content: fixed text, a value looked up by key
''' in the shared myBucket dictionary, or an image that can also carry a live compass needle or a
''' scrolling depth profile. On each tick, a timer copies the DataKey entry into Text and, while an
''' instrument is active, forces a repaint. Paint then reads "Heading" or "Depth" from myBucket
''' directly, so myBucket has to be assigned before these modes run. Setting Logo loads the image
''' and picks the instrument from the file name. In edit mode the user can drag the control by its
''' top-left grip or resize it by its bottom-right grip, snapping to the shared GridStep.
''' </summary>
Public Class UserControl1
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' These brushes and pens are created once per instance and reused by every paint: gray for
    ''' shadows, fuchsia for the edit overlay, yellow for the depth marker, blue for the needle
    ''' outline and gray for grid lines.
    ''' </summary>
    Dim BrushS2 As Brush = New SolidBrush(Color.Gray)
    Dim BrushS3 As Brush = New SolidBrush(Color.Fuchsia)
    Dim BrushS4 As Brush = New SolidBrush(Color.Yellow)
    Dim PenBlu As Pen = New Pen(Color.FromArgb(255, 0, 100, 240), 2)
    Dim PenGray As Pen = New Pen(Color.DarkGray, 0.0F)
    Dim imgLogo As Image
    Private _font As Font = MyBase.Font
    Private _testo As String = "---"
    Private _forecolor As Color = Color.White
    Private _editmode As Boolean = False
    Private _shadow As Boolean = True
    Private _enabled As Boolean = True
    Private _fixedText As String = "---"
    Private _prefix As String = ""
    Private _tipo As Tipologia = Tipologia.FixedText
    ''' <summary>
    ''' This format carries only the horizontal alignment set through the StringAlignment property;
    ''' it lays out text, shadows and the depth label, but not the compass number.
    ''' </summary>
    Private _stringformat As New StringFormat()
    Private _dataKey As String = "UTC time"
    Private _logo As String = ""
    Private _startChar As Integer = 1
    Private _lenChars As Integer = 99
    Private _fontSizeCustom As Single = MyBase.Font.SizeInPoints
    Private _boolFontCustom As Boolean
    ''' <summary>
    ''' Both the timer and Paint read this dictionary, and nothing in this class assigns it.
    ''' </summary>
    Public myBucket As Dictionary(Of String, String)
    Dim mMouseDown As Boolean
    Private Enum EdgeEnum
        None = 0
        Resizing = 1
        Moving = 2
    End Enum
    Dim mEdge As EdgeEnum = EdgeEnum.None
    ''' <summary>
    ''' The grip squares are 15 pixels on a side; the overlay drawing and the hit test in MouseMove
    ''' both use this size.
    ''' </summary>
    Const mgrip As Integer = 15
    Dim formfont As Font = MyBase.Font
    Public Enum Tipologia
        FixedText
        Data
        Logo
    End Enum
    Dim Instrument As Integer
    Dim CompassValue As Integer
    ''' <summary>
    ''' The array has 121 slots (0 to 120), but only indices 0 to 119 are used, as a ring of depth
    ''' samples.
    ''' </summary>
    Dim BufferDepth(120) As Single
    Dim sfcenter As New StringFormat
    Dim FontCustom As Font = MyBase.Font
    Dim FontActual As Font = MyBase.Font

    Private Sub UserControl1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sfcenter.Alignment = StringAlignment.Center
        sfcenter.LineAlignment = StringAlignment.Center
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If _tipo = Tipologia.Data Then
            ' The property is passed ByRef, so VB copies the result back through the Text setter,
            ' which repaints. When the key is missing, TryGetValue yields Nothing.
            myBucket.TryGetValue(DataKey, Text)
        End If
        ' Instruments read their data inside Paint, so they need a repaint on every tick even when
        ' Text has not changed.
        If Instrument > 0 Then
            Me.Invalidate()
        End If
    End Sub

    Private Sub UserControl1_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' This is the ring-buffer write position, kept across calls. Every repaint in profile mode
        ' advances it, whatever triggered the repaint.
        Static i As Integer
        Dim w As Integer = Me.Width
        Dim h As Integer = Me.Height
        Dim pMyForecolor As Pen = New Pen(_forecolor, 1)
        Dim bMyForecolor As Brush = New SolidBrush(_forecolor)


        Dim rShadow As New Rectangle(0, 0, w, h)
        ' The two shadow copies are drawn one pixel down-right and one pixel up-left of the main
        ' text rectangle.
        Dim rShadow_lt As New Rectangle(1, 1, w + 1, h + 1)
        Dim rShadow_rb As New Rectangle(-1, -1, w - 1, h - 1)

        Try
            If _boolFontCustom Then
                FontActual = FontCustom
            Else
                FontActual = _font
            End If
            With e.Graphics
                .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                If _enabled Then

                    If _tipo = Tipologia.Logo Then

                        If imgLogo IsNot Nothing Then
                            .DrawImage(imgLogo, 0, 0, w, h)
                            If Instrument = 1 Then
                                ' Val turns non-numeric text into 0. A missing "Heading" key
                                ' throws, and the outer Catch then skips the rest of this paint.
                                CompassValue = Val(myBucket.Item("Heading"))
                                .DrawString(CompassValue.ToString, FontActual, bMyForecolor, rShadow, sfcenter)
                                ' Conversion to Integer rounds. For w=210, r1=100 and r2=52,
                                ' because 52.5 rounds to even.
                                Dim r1 As Integer = w / 2.1
                                Dim r2 As Integer = w / 4
                                ' Subtracting 90 degrees before converting to radians puts heading
                                ' 0 at the top, since screen y grows downward. A heading of 90
                                ' gives angle 0, so the tip points right.
                                Dim angle As Single = (CompassValue - 90) * 0.0174533
                                ' The triangle's tip sits at radius r1 along the heading, and its
                                ' two base corners sit at radius r2, 0.3 radians either side.
                                Dim c As Point() = {New Point(w / 2 + r1 * Math.Cos(angle), h / 2 + r1 * Math.Sin(angle)),
                                    New Point(w / 2 + r2 * Math.Cos(angle + 0.3), h / 2 + r2 * Math.Sin(angle + 0.3)),
                                    New Point(w / 2 + r2 * Math.Cos(angle - 0.3), h / 2 + r2 * Math.Sin(angle - 0.3))}
                                .FillPolygon(bMyForecolor, c)
                                .DrawPolygon(PenBlu, c)
                            ElseIf Instrument = 2 Then
                                .SmoothingMode = Drawing2D.SmoothingMode.None
                                Dim w_step As Single = w / 120
                                Dim int_factor As Single = 4
                                '1 pixel for 0,25 meter
                                Dim depthstring As String = myBucket.Item("Depth")
                                BufferDepth(i) = Val(depthstring)
                                ' Start shifts the view so the current depth lands at mid-height.
                                ' For h=200 and depth 12.5, start = 50-100 = -50, and the sample
                                ' is drawn at 50+50 = 100 = h/2.
                                Dim start As Single = int_factor * BufferDepth(i) - h * 0.5
                                ' Start is rounded down to a multiple of 40 pixels (10 metres).
                                ' With start=-50, offset=-80, so grid lines fall at -30, 10, 50,
                                ' 90, 130 and 170.
                                Dim offset As Single = Math.Floor(start / (10 * int_factor)) * (10 * int_factor)
                                For y As Single = offset To start + h Step 10 * int_factor
                                    .DrawLine(PenGray, 0.0F, y - start, w, y - start)
                                Next
                                Dim x As Single = 0.0F
                                ' Samples are drawn oldest first, from i+1 to 119 and then from 0
                                ' to i. The newest point therefore lands at the right edge, and
                                ' the 120 steps of w/120 span the width.
                                If i < 119 Then
                                    For x1 As Integer = i + 1 To 119
                                        .DrawEllipse(pMyForecolor, x, int_factor * BufferDepth(x1) - start, 1, 1)
                                        x += w_step
                                    Next
                                End If
                                For x1 As Integer = 0 To i
                                    .DrawEllipse(pMyForecolor, x, int_factor * BufferDepth(x1) - start, 1, 1)
                                    x += w_step
                                Next
                                ' A small yellow bar at the right edge marks the current depth.
                                .FillRectangle(BrushS4, w - 8, int_factor * BufferDepth(i) - start - 2, 8, 4)
                                If _shadow Then
                                    .DrawString(depthstring, FontActual, BrushS2, rShadow_lt, _stringformat)
                                    .DrawString(depthstring, FontActual, BrushS2, rShadow_rb, _stringformat)
                                End If
                                .DrawString(depthstring, FontActual, bMyForecolor, rShadow, _stringformat)
                                i += 1
                                If i = 120 Then
                                    i = 0
                                End If
                            End If

                        End If
                    Else
                        ' If slicing fails, this keeps the text as it was before the FixedText
                        ' overwrite, with no prefix.
                        Dim khar As String = _testo
                        If _tipo = Tipologia.FixedText Then
                            _testo = _fixedText
                        End If
                        Try
                            ' StartChar is 1-based. For "ABCDEFG", StartChar=3 and LenChars=2 give
                            ' sc=3 and cnt=2, so "CD". With StartChar=10, cnt clamps to 0 and only
                            ' the prefix is shown.
                            Dim sc As Int32 = Math.Max(1, Math.Min(StartChar, _testo.Length))
                            Dim cnt As Int32 = Math.Max(0, Math.Min(LenChars, _testo.Length - StartChar + 1))
                            khar = _prefix & _testo.Substring(sc - 1, cnt)
                        Catch

                        End Try
                        If _shadow Then
                            .DrawString(khar, FontActual, BrushS2, rShadow_lt, _stringformat)
                            .DrawString(khar, FontActual, BrushS2, rShadow_rb, _stringformat)
                        End If
                        .DrawString(khar, FontActual, bMyForecolor, rShadow, _stringformat)
                    End If


                End If
                ' A disabled control paints nothing outside edit mode. In edit mode the grips and
                ' frame are drawn over whatever content there is.
                If _editmode Then
                    If Not _enabled Then
                        .Clear(Color.DimGray)
                        .DrawString("{DISABLED}", formfont, BrushS3, rShadow, _stringformat)
                    End If
                    .FillRectangle(BrushS3, 0, 0, mgrip, mgrip)
                    .FillRectangle(BrushS3, w - mgrip, h - mgrip, mgrip, mgrip)
                    .DrawRectangle(pMyForecolor, rShadow)
                End If
            End With
        Catch ex As Exception
        End Try
        ' This pen and brush are built from _forecolor on each paint, so they are released here.
        pMyForecolor.Dispose()
        bMyForecolor.Dispose()
    End Sub

    Public Overrides Property ForeColor As Color
        Set(value As Color)
            _forecolor = value
            Me.Invalidate()
        End Set
        Get
            Return _forecolor
        End Get
    End Property
    ''' <summary>
    ''' The background turns green while editing and transparent otherwise.
    ''' </summary>
    Public Property EditMode As Boolean
        Set(value As Boolean)
            _editmode = value
            If value Then
                Me.BackColor = Color.Green
            Else
                Me.BackColor = Color.Transparent
            End If
            Me.Invalidate()
        End Set
        Get
            Return _editmode
        End Get
    End Property
    Public Overrides Property Font As Font
        Set(value As Font)
            _font = value
            Me.Invalidate()
        End Set
        Get
            Return _font
        End Get
    End Property
    ''' <summary>
    ''' Sizes of 6 or below are ignored. FontCustom takes the family of the Font at the time this is
    ''' set, so a later Font change does not rebuild it.
    ''' </summary>
    Public Property FontSizeCustom As Single
        Set(value As Single)
            If value > 6 Then
                _fontSizeCustom = value
                FontCustom = New Font(Me.Font.FontFamily, _fontSizeCustom, GraphicsUnit.Point)
                Me.Invalidate()
            End If
        End Set
        Get
            Return _fontSizeCustom
        End Get
    End Property
    Public Property BoolFontCustom As Boolean
        Set(value As Boolean)
            _boolFontCustom = value
            Me.Invalidate()
        End Set
        Get
            Return _boolFontCustom
        End Get
    End Property
    Public Property StringAlignment As StringAlignment
        Set(value As StringAlignment)
            _stringformat.Alignment = value
            Me.Invalidate()
        End Set
        Get
            Return _stringformat.Alignment
        End Get
    End Property
    ''' <summary>
    ''' Shared, so one grid step applies to every instance.
    ''' </summary>
    Public Shared Property GridStep As Integer = 20
    Public Overrides Property [Text] As String
        Set(value As String)
            _testo = value
            Me.Invalidate()
        End Set
        Get
            Return _testo
        End Get
    End Property
    ''' <summary>
    ''' This setter and the next few do not repaint; the change shows at the next paint.
    ''' </summary>
    Public Property Shadow As Boolean
        Set(value As Boolean)
            _shadow = value
        End Set
        Get
            Return _shadow
        End Get
    End Property
    ''' <summary>
    ''' This flag only affects what Paint draws; mouse handling and the menu still work.
    ''' </summary>
    Public Property Enabled As Boolean
        Set(value As Boolean)
            _enabled = value
        End Set
        Get
            Return _enabled
        End Get
    End Property
    Public Property FixedText As String
        Set(value As String)
            _fixedText = value
        End Set
        Get
            Return _fixedText
        End Get
    End Property
    Public Property Tipo As Tipologia
        Set(value As Tipologia)
            _tipo = value
        End Set
        Get
            Return _tipo
        End Get
    End Property
    Public Property Prefix As String
        Set(value As String)
            _prefix = value
        End Set
        Get
            Return _prefix
        End Get
    End Property

    Public Property Logo As String
        Set(value As String)
            ' For a missing file only the image is cleared. _logo and Instrument keep their
            ' previous values, as they do when the file is not a readable image.
            If System.IO.File.Exists(value) Then
                ' The new image is loaded before the old one is disposed, so a load that throws
                ' leaves the previous image in place.
                Dim img As Image = Image.FromFile(value)
                If imgLogo IsNot Nothing Then imgLogo.Dispose()
                imgLogo = img
                _logo = value
                Dim f = System.IO.Path.GetFileNameWithoutExtension(value)
                ' The prefix test is case-sensitive. "compass_big.png" selects the needle,
                ' "profile1.png" selects the depth plot, and any other name gives a plain image.
                If f.StartsWith("compass") Then
                    Instrument = 1
                ElseIf f.StartsWith("profile") Then
                    Instrument = 2
                Else
                    Instrument = 0
                End If
            Else
                If imgLogo IsNot Nothing Then imgLogo.Dispose()
                imgLogo = Nothing
            End If
        End Set
        Get
            Return _logo
        End Get
    End Property
    Public Property DataKey As String
        Set(value As String)
            _dataKey = value
        End Set
        Get
            Return _dataKey
        End Get
    End Property
    Public Property StartChar As Integer
        Set(value As Integer)
            ' Values of zero or less are ignored.
            If value > 0 Then _startChar = value
        End Set
        Get
            Return _startChar
        End Get
    End Property
    Public Property LenChars As Integer
        Set(value As Integer)
            ' Only 1 to 100 is accepted, and the getter also caps the result at 100.
            If value > 0 And value < 101 Then _lenChars = value
        End Set
        Get
            Return Math.Min(_lenChars, 100)
        End Get
    End Property

    Private Sub mControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then mMouseDown = True
    End Sub

    Private Sub mControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        mMouseDown = False
    End Sub

    Private Sub mControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If _editmode Then
            Dim c As Control
            c = CType(sender, Control)
            ' The position is snapped down to the grid. With GridStep=20, x=47 becomes 40. VB's
            ' Mod keeps the sign of the dividend, so -27 becomes -20.
            Dim mgridX As Integer = e.X - e.X Mod GridStep
            Dim mgridY As Integer = e.Y - e.Y Mod GridStep
            ' The mode is chosen only while the button is up, so a drag keeps the mode picked at
            ' press time even after the pointer leaves the grip.
            If mMouseDown And (Not (mEdge = EdgeEnum.None)) Then
                'do the action 
                Me.Invalidate()
                c.SuspendLayout()
                Select Case mEdge
                    Case EdgeEnum.Resizing
                        ' The size becomes the snapped mouse position, with a minimum of one grid
                        ' step.
                        c.SetBounds(c.Left, c.Top, mgridX, mgridY)
                        If c.Height < GridStep Then c.Height = GridStep
                        If c.Width < GridStep Then c.Width = GridStep

                    Case EdgeEnum.Moving
                        ' The mouse position is relative to the control, so the control moves by
                        ' whole grid steps. Dragging from x=5 to x=30 moves it 20 right, which
                        ' puts the pointer back inside the first step.
                        c.SetBounds(c.Left + mgridX, c.Top + mgridY, c.Width, c.Height)
                End Select
                c.ResumeLayout()
            Else
                If e.X < mgrip And e.Y < mgrip Then
                    c.Cursor = System.Windows.Forms.Cursors.SizeAll
                    mEdge = EdgeEnum.Moving
                ElseIf e.X > c.Width - mgrip And e.Y > c.Height - mgrip Then
                    c.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                    mEdge = EdgeEnum.Resizing
                Else
                    c.Cursor = System.Windows.Forms.Cursors.Default
                    mEdge = EdgeEnum.None
                End If
            End If
        End If
    End Sub

    Private Sub mControl_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Dim c As Control
        c = CType(sender, Control)
        mEdge = EdgeEnum.None
        ' Refresh repaints at once, which in profile mode also advances the ring buffer.
        c.Refresh()
    End Sub
    Private Sub EditToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem.Click
        'EDIT
        Dim fe As New EditDialog With {.LBL = Me}
        fe.ShowDialog(Me)
        fe.Dispose()
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' Disposing the control also removes it from its parent's Controls collection.
        Me.Dispose()
    End Sub
    Private Sub BringToFrontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BringToFrontToolStripMenuItem.Click
        Me.BringToFront()
    End Sub
End Class
