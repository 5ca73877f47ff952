<Assembly: CollectionBehavior(DisableTestParallelization:=True, MaxParallelThreads:=1)>

''' <summary>
''' What the tests need to look at and drive real windows: all of them run on one thread, as a
''' Windows Forms program does.
''' </summary>
Friend Module Ui

    ''' <summary>Paints the control into a bitmap, as it would be drawn on screen.</summary>
    Function Shot(c As Control) As Bitmap
        Dim b As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
        Return b
    End Function

    Function Pixels(b As Bitmap) As IEnumerable(Of Integer)
        Return From y In Enumerable.Range(0, b.Height) From x In Enumerable.Range(0, b.Width) Select b.GetPixel(x, y).ToArgb()
    End Function

    Function SameImage(a As Bitmap, b As Bitmap) As Boolean
        Return Pixels(a).SequenceEqual(Pixels(b))
    End Function

    ''' <summary>Pumps window messages until done() holds, for up to ten seconds.</summary>
    Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(10)
        While Not done() AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return done()
    End Function

    ''' <summary>Hands the next form that opens modally to act, which must close it.</summary>
    Sub WhenModal(act As Action(Of Form))
        WhenOpen(Function(f) f.Modal, act)
    End Sub

    Sub WhenOpen(found As Func(Of Form, Boolean), act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(found)
                               If f IsNot Nothing Then
                                   t.Stop()
                                   act(f)
                               End If
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Sends a mouse event to the control, as Windows would.</summary>
    Sub Mouse(c As Control, what As String, x As Integer, y As Integer, Optional button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("On" & what, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Writes a one-colour image file of that name into a new folder.</summary>
    Function ImageFile(name As String, colour As Color) As String
        Dim path As String = IO.Path.Combine(NewFolder(), name)
        Using b As New Bitmap(4, 4)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(colour)
            End Using
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(path)
        Return path
    End Function
End Module
