''' <summary>
''' A small host for GalmeTra's dashboard element. It does the caller's part only: it owns the
''' myBucket that all elements share, fills it from the clock, and switches edit mode. Editing,
''' moving, resizing and deleting go through the elements' own menu and EditDialog.
''' </summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' One dictionary instance, handed to every element by AddElement and rewritten in place by
    ''' Clock_Tick, so all elements read the same current values.
    ''' </summary>
    ReadOnly myBucket As New Dictionary(Of String, String)
    ''' <summary>
    ''' Ticks every 250 ms, so the bucket is refreshed four times a second once Clock.Start runs at
    ''' the end of the constructor.
    ''' </summary>
    WithEvents Clock As New Timer With {.Interval = 250}
    WithEvents chkEditMode As New CheckBox With {.Text = "Edit mode", .ForeColor = Color.White, .Location = New Point(10, 8)}

    <STAThread>
    Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New ExampleForm)
    End Sub

    Public Sub New()
        Text = "GalmeTra example"
        BackColor = Color.Black
        ClientSize = New Size(680, 440)
        Controls.Add(chkEditMode)
        ' Filled once by hand so every key exists before any element is added, instead of waiting
        ' for the first tick.
        Clock_Tick(Nothing, Nothing)
        Dim folder As String = Application.StartupPath
        AddElement(New UserControl1 With {.Tipo = UserControl1.Tipologia.FixedText, .FixedText = "GalmeTra dashboard"}, New Rectangle(20, 40, 400, 40))
        AddElement(New UserControl1 With {.Tipo = UserControl1.Tipologia.Data, .Prefix = "UTC "}, New Rectangle(440, 40, 220, 40))
        AddElement(New UserControl1 With {.Tipo = UserControl1.Tipologia.Logo, .Logo = IO.Path.Combine(folder, "compass.png")}, New Rectangle(20, 100, 200, 200))
        AddElement(New UserControl1 With {.Tipo = UserControl1.Tipologia.Logo, .Logo = IO.Path.Combine(folder, "profile.png")}, New Rectangle(240, 100, 420, 320))
        Clock.Start()
    End Sub

    Private Sub AddElement(element As UserControl1, bounds As Rectangle)
        element.myBucket = myBucket
        ' The custom size only takes effect because BoolFontCustom is switched on in the next
        ' step, as FixedText_CustomFontIsUsedOnlyWhenSwitchedOn checks.
        element.FontSizeCustom = 18
        element.BoolFontCustom = True
        element.Bounds = bounds
        Controls.Add(element)
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Dim now As Date = Date.UtcNow
        Dim seconds As Double = now.TimeOfDay.TotalSeconds
        myBucket("None") = ""
        myBucket("UTC time") = now.ToString("HH:mm:ss")
        ' Turns 6 degrees a second, one full circle a minute; for example 75.2 s gives CInt(451.2)
        ' = 451, then 451 Mod 360 = 91, stored as its string form.
        myBucket("Heading") = CInt(seconds * 6) Mod 360
        ' Swings between 12 and 28 around 20; the invariant culture keeps "." as the decimal point
        ' whatever the locale, so second 0 gives "20.0".
        myBucket("Depth") = (20 + 8 * Math.Sin(seconds / 5)).ToString("0.0", Globalization.CultureInfo.InvariantCulture)
    End Sub

    Private Sub chkEditMode_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditMode.CheckedChanged
        ' OfType skips the checkbox and any other child that is not an element.
        For Each element As UserControl1 In Controls.OfType(Of UserControl1)()
            element.EditMode = chkEditMode.Checked
        Next
    End Sub
End Class
