''' <summary>
''' Checks UserControl1's drawing and editing by painting elements into bitmaps and comparing
''' pixels, rather than reading internal state. Element builds a fresh 120×40 element with its own
''' bucket, where "Heading" 90 and "Depth" 10 drive the compass and profile drawings. Most text
''' checks compare a Shot of the element under test with a plain FixedText element holding the
''' expected string, so equal images mean equal drawn text. Mouse, WhenModal and ImageFile drive
''' mouse input, modal dialogs and image files on the single test thread, and each test changes only
''' the elements it builds.
''' </summary>
Public Class GalmeTraTests

    ''' <summary>
    ''' A new dictionary per call, so no test sees values another test wrote.
    ''' </summary>
    Private Shared Function Element(Optional tipo As UserControl1.Tipologia = UserControl1.Tipologia.FixedText, Optional fixedText As String = "---") As UserControl1
        Return New UserControl1 With {.Tipo = tipo, .FixedText = fixedText, .Size = New Size(120, 40),
            .myBucket = New Dictionary(Of String, String) From {{"UTC time", "12:00:01"}, {"Heading", "90"}, {"Depth", "10"}, {"None", ""}}}
    End Function

    ''' <summary>
    ''' Accepts any colour with all three channels above 200, so near-white pixels count as white
    ''' too.
    ''' </summary>
    Private Shared Function White(c As Color) As Boolean
        Return c.R > 200 AndAlso c.G > 200 AndAlso c.B > 200
    End Function

    <Fact>
    Public Sub FixedText_DrawsPrefixAndTheChosenCharacters()
        Dim cut As UserControl1 = Element(fixedText:="12:34:56")
        cut.Prefix = "T"
        cut.StartChar = 4
        cut.LenChars = 2
        ' StartChar counts from 1 here: characters 4 and 5 of "12:34:56" are "34", which gives
        ' "T34" after the prefix.
        Assert.True(SameImage(Shot(cut), Shot(Element(fixedText:="T34"))))
        ' Guards against images that would match whatever the text.
        Assert.False(SameImage(Shot(cut), Shot(Element(fixedText:="T35"))))
        ' A start past the end leaves the prefix alone.
        cut.StartChar = 20
        Assert.True(SameImage(Shot(cut), Shot(Element(fixedText:="T"))))
    End Sub

    <Fact>
    Public Sub FixedText_CustomFontIsUsedOnlyWhenSwitchedOn()
        Dim plain As Bitmap = Shot(Element(fixedText:="W"))
        Dim custom As UserControl1 = Element(fixedText:="W")
        custom.FontSizeCustom = 24
        ' Setting the size alone leaves the drawing unchanged.
        Assert.True(SameImage(plain, Shot(custom)))
        custom.BoolFontCustom = True
        Dim big As Bitmap = Shot(custom)
        ' A 24-point "W" must cover more than three times as many pure-white pixels as the plain
        ' one.
        Assert.True(Pixels(big).Count(Function(p) p = Color.White.ToArgb()) > 3 * Pixels(plain).Count(Function(p) p = Color.White.ToArgb()))
    End Sub

    <Fact>
    Public Sub Data_TimerCopiesTheBucketValueIntoText()
        Dim data As UserControl1 = Element(UserControl1.Tipologia.Data)
        ' Text changes only on the element's timer tick, so WaitFor pumps messages until it has
        ' fired.
        Assert.True(WaitFor(Function() data.Text = "12:00:01"))
        ' A Data element draws its text like a FixedText one when no prefix is set.
        Assert.True(SameImage(Shot(data), Shot(Element(fixedText:="12:00:01"))))
        data.DataKey = "Missing"
        ' An unknown key leaves Text as Nothing, not an empty string.
        Assert.True(WaitFor(Function() data.Text Is Nothing))
    End Sub

    <Fact>
    Public Sub Logo_StretchesTheImageOverTheElement()
        Dim logo As UserControl1 = Element(UserControl1.Tipologia.Logo)
        logo.Logo = ImageFile("plain.png", Color.Red)
        Dim b As Bitmap = Shot(logo)
        ' Both points lie far outside the 4×4 source image, so red there shows the image is
        ' stretched over the whole 120×40 element.
        Assert.Equal(Color.Red.ToArgb(), b.GetPixel(60, 20).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), b.GetPixel(100, 30).ToArgb())
        ' A file that is not there clears the image but keeps the path.
        Dim path As String = logo.Logo
        logo.Logo = "/nowhere/plain.png"
        Assert.Equal(path, logo.Logo)
        Assert.NotEqual(Color.Red.ToArgb(), Shot(logo).GetPixel(60, 20).ToArgb())
    End Sub

    <Fact>
    Public Sub Compass_NeedlePointsAtTheHeading()
        Dim compass As UserControl1 = Element(UserControl1.Tipologia.Logo)
        compass.Size = New Size(200, 200)
        ' The file is plain black, so any white pixel is drawn by the element itself from Heading
        ' 90.
        compass.Logo = ImageFile("compass1.png", Color.Black)
        Dim b As Bitmap = Shot(compass)
        ' Heading 90 points east: the needle lies right of the centre, nothing to the left.
        Assert.True(White(b.GetPixel(180, 100)))
        Assert.False(White(b.GetPixel(20, 100)))
        ' Nothing above the centre either, which rules out a needle pointing north.
        Assert.False(White(b.GetPixel(100, 20)))
    End Sub

    <Fact>
    Public Sub DepthProfile_ScrollsTheTraceAndMarksTheCurrentDepth()
        Dim profile As UserControl1 = Element(UserControl1.Tipologia.Logo)
        profile.Size = New Size(120, 100)
        profile.Logo = ImageFile("profile1.png", Color.Black)
        ' The first paint takes Depth 10 as the earlier sample; the second paint takes Depth 20 as
        ' the current one.
        Shot(profile)
        profile.myBucket("Depth") = "20"
        Dim b As Bitmap = Shot(profile)
        ' The current depth sits at mid-height, marked in yellow at the right edge; the depth
        ' before it, 10 m less, is 40 px higher, one step to the left.
        Assert.Equal(Color.Yellow.ToArgb(), b.GetPixel(116, 50).ToArgb())
        ' 10 m maps to 40 px, so 4 px per metre; depth 10 lands at 50 − 40 = y 10, with y 11
        ' allowed for rounding.
        Assert.True(White(b.GetPixel(118, 10)) OrElse White(b.GetPixel(118, 11)))
        Assert.False(White(b.GetPixel(118, 30)))
    End Sub

    <Fact>
    Public Sub EditMode_ShowsGripsAndDisabledElements()
        Dim el As UserControl1 = Element(fixedText:="Text")
        el.Enabled = False
        ' A disabled element outside edit mode draws nothing: every pixel has the same colour.
        Assert.Equal(1, Pixels(Shot(el)).Distinct().Count())
        el.EditMode = True
        Assert.Equal(Color.Green, el.BackColor)
        Dim b As Bitmap = Shot(el)
        ' Fuchsia grips sit in the top-left and bottom-right corners of the 120×40 element.
        Assert.Equal(Color.Fuchsia.ToArgb(), b.GetPixel(2, 2).ToArgb())
        Assert.Equal(Color.Fuchsia.ToArgb(), b.GetPixel(117, 37).ToArgb())
        ' In edit mode the disabled element is drawn, in DimGray near its bottom centre.
        Assert.Equal(Color.DimGray.ToArgb(), b.GetPixel(60, 38).ToArgb())
        el.EditMode = False
        Assert.Equal(Color.Transparent, el.BackColor)
    End Sub

    <Fact>
    Public Sub EditMode_GripsMoveAndResizeOnTheGrid()
        Dim el As UserControl1 = Element()
        el.Bounds = New Rectangle(100, 100, 200, 100)
        Mouse(el, "MouseMove", 5, 5)
        ' Outside edit mode the grips do nothing.
        Mouse(el, "MouseDown", 5, 5)
        Mouse(el, "MouseMove", 47, 25)
        Mouse(el, "MouseUp", 47, 25)
        Assert.Equal(New Point(100, 100), el.Location)
        el.EditMode = True
        ' A hover with no button comes first so the element knows which grip is under the pointer
        ' before the press, as Windows would send it.
        Mouse(el, "MouseMove", 5, 5, MouseButtons.None)
        Mouse(el, "MouseDown", 5, 5)
        Mouse(el, "MouseMove", 47, 25)
        Mouse(el, "MouseUp", 47, 25)
        ' A drag of (42, 20) is rounded down to multiples of 20, giving (40, 20), so the element
        ' moves from (100, 100) to (140, 120).
        Assert.Equal(New Rectangle(140, 120, 200, 100), el.Bounds)
        Mouse(el, "MouseMove", 195, 95, MouseButtons.None)
        Mouse(el, "MouseDown", 195, 95)
        Mouse(el, "MouseMove", 67, 33)
        ' Width 67 rounds down to 60 and height 33 to 20.
        Assert.Equal(New Size(60, 20), el.Size)
        Mouse(el, "MouseMove", 5, 5)
        ' Rounding (5, 5) down would give 0, so the size stops at 20 × 20.
        Assert.Equal(New Size(20, 20), el.Size)
        Mouse(el, "MouseUp", 5, 5)
        ' Between the grips a drag does nothing.
        el.Size = New Size(200, 100)
        Mouse(el, "MouseMove", 100, 50, MouseButtons.None)
        Mouse(el, "MouseDown", 100, 50)
        Mouse(el, "MouseMove", 147, 85)
        ' The drag started at (100, 50), which touches no grip, so the bounds stay where the
        ' earlier move left them.
        Assert.Equal(New Rectangle(140, 120, 200, 100), el.Bounds)
    End Sub

    <Fact>
    Public Sub ContextMenu_EditsBringsToFrontAndDeletes()
        Using host As New Form
            Dim front As UserControl1 = Element()
            Dim back As UserControl1 = Element()
            host.Controls.AddRange({front, back})
            host.Show()
            back.BringToFrontToolStripMenuItem.PerformClick()
            ' Bringing to front makes it child index 0, ahead of front.
            Assert.Equal(0, host.Controls.GetChildIndex(back))
            Dim edited As UserControl1 = Nothing
            ' Registered before the click, because the menu item opens the dialog modally and
            ' blocks until it closes.
            WhenModal(Sub(f)
                          Dim dialog As EditDialog = CType(f, EditDialog)
                          edited = dialog.LBL
                          dialog.Cancel_Button.PerformClick()
                      End Sub)
            front.EditToolStripMenuItem.PerformClick()
            Assert.Same(front, edited)
            front.DeleteToolStripMenuItem.PerformClick()
            ' Delete disposes the element and removes it from its parent.
            Assert.True(front.IsDisposed)
            Assert.DoesNotContain(front, host.Controls.Cast(Of Control))
        End Using
    End Sub

    <Fact>
    Public Sub EditDialog_ShowsAndWritesBackTheSettings()
        Dim el As UserControl1 = Element(UserControl1.Tipologia.Data, "abc")
        el.DataKey = "Heading"
        Using dialog As New EditDialog With {.LBL = el}
            dialog.Show()
            ' The list holds the bucket keys in bucket order, without "None".
            Assert.Equal({"UTC time", "Heading", "Depth"}, dialog.cmbDati.Items.Cast(Of String))
            Assert.Equal("Heading", dialog.cmbDati.Text)
            Assert.Equal("abc", dialog.txtFixed.Text)
            ' RadioButton2 matches the Data type, and typing a fixed text switches the choice to
            ' RadioButton1.
            Assert.True(dialog.RadioButton2.Checked)
            dialog.txtFixed.Text = "xyz"
            Assert.True(dialog.RadioButton1.Checked)
            dialog.Cancel_Button.PerformClick()
        End Using
        ' Cancel writes nothing back, even though typing had switched the radio button.
        Assert.Equal("abc", el.FixedText)
        Assert.Equal(UserControl1.Tipologia.Data, el.Tipo)
        Using dialog As New EditDialog With {.LBL = el}
            dialog.Show()
            dialog.txtFixed.Text = "xyz"
            dialog.txtPrefix.Text = ">"
            ' Apply writes the fields back while the dialog stays open, with the type taken from
            ' RadioButton1.
            dialog.btnApply.PerformClick()
            Assert.Equal("xyz", el.FixedText)
            Assert.Equal(">", el.Prefix)
            Assert.Equal(UserControl1.Tipologia.FixedText, el.Tipo)
            dialog.cmbDati.SelectedIndex = 0
            ' Picking a data key switches the choice back to RadioButton2.
            Assert.True(dialog.RadioButton2.Checked)
            dialog.chkEnabled.Checked = False
            dialog.OK_Button.PerformClick()
            Assert.False(dialog.Visible)
        End Using
        ' OK wrote back the chosen key, the Data type and the unchecked Enabled box.
        Assert.Equal("UTC time", el.DataKey)
        Assert.Equal(UserControl1.Tipologia.Data, el.Tipo)
        Assert.False(el.Enabled)
    End Sub

    <Fact>
    Public Sub EditDialog_LoadImagePicksTheFileAndSelectsLogo()
        Dim el As UserControl1 = Element()
        Dim file As String = ImageFile("compass2.png", Color.Blue)
        Using dialog As New EditDialog With {.LBL = el}
            dialog.Show()
            WhenModal(Sub(f)
                          ' Types the file name into the file dialog and presses Open.
                          f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                          f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                      End Sub)
            dialog.btnLoadLogo.PerformClick()
            ' Loading sets Logo on the element at once and shows a preview, before OK is pressed.
            Assert.Equal(file, el.Logo)
            Assert.NotNull(dialog.PictureBox1.Image)
            Assert.True(dialog.RadioButton3.Checked)
            dialog.OK_Button.PerformClick()
        End Using
        Assert.Equal(UserControl1.Tipologia.Logo, el.Tipo)
    End Sub
End Class
