Imports System.Reflection
Imports MetroColorPicker_Demo

Public Class DemoTests

    ' A click as the user's mouse gives it: the control's own OnClick.
    Private Shared Sub ClickOn(target As Control)
        ' OnClick is protected, so it is reached by reflection. Invoke dispatches to the override,
        ' so the picker opens its palette and a panel raises its Click event.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ' Opens the palette from the picker, as a click on it does, and picks the swatch at index.
    Private Shared Function Pick(form As Form1, index As Integer) As Color
        ClickOn(form.Controls("metroColorPicker1"))
        ' Single fails the test unless exactly one open form is owned by the demo form.
        Dim palette = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Owner Is form)
        ' Swatches are added in palette order, so the child index equals the palette index.
        Dim swatch = palette.Controls(index)
        ClickOn(swatch)
        ' Closing a form shown with Show disposes it, so this proves the pick closed the palette.
        Assert.True(palette.IsDisposed)
        Return swatch.BackColor
    End Function

    <Fact>
    Public Sub ProgramStartsWithPreviewSeededFromPicker()
        Dim shown As Form = Nothing, preview As Color
        ' Invoking the entry point blocks in the message loop until the main form closes. The
        ' timer reads the form from inside that loop and then closes it, which lets the call
        ' return.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   shown = Application.OpenForms(0)
                                   preview = shown.Controls("pictureBox1").BackColor
                                   shown.Close()
                               End Sub
        timer.Start()
        GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.Equal("MetroColorPicker-Demo", shown.Text)
        ' The preview is expected to start with the picker's default colour, the first palette
        ' entry.
        Assert.Equal(Color.FromArgb(246, 64, 44), preview)
    End Sub

    <Fact>
    Public Sub PickingASwatchShowsItInPickerAndPreview()
        Using form As New Form1()
            form.Show()
            Dim picker = CType(form.Controls("metroColorPicker1"), MetroColorPicker_Demo.MetroColorPicker.MetroColorPicker)
            Dim events As New List(Of Integer)
            AddHandler picker.ColorChanged, Sub(n) events.Add(n)
            ' Setting the colour from code must not raise ColorChanged.
            picker.ColorInitial = Color.Black
            Assert.Empty(events)

            Dim chosen = Pick(form, 5)
            Assert.Equal({5}, events)
            Assert.Equal(chosen, picker.ColorInitial)
            Assert.Equal(chosen, form.Controls("pictureBox1").BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeBackColorTakesThePickedColour()
        Using form As New Form1()
            form.Show()
            Dim chosen = Pick(form, 3)
            ' button2 is expected to copy the picked colour onto the form's background.
            ClickOn(form.Controls("button2"))
            Assert.Equal(chosen, form.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionBox()
        Using form As New Form1()
            form.Show()
            Dim message As String = Nothing
            Dim timer As New Timer With {.Interval = 200}
            ' The click may not return while the box is open, so a timer started before the click
            ' polls until another form appears. It then reads the box's text and closes it.
            AddHandler timer.Tick, Sub()
                                       Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot form)
                                       If box Is Nothing Then Return
                                       timer.Stop()
                                       ' Mono's box draws its text itself and keeps it in a field of its own.
                                       message = String.Join(vbLf, box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).
                                           Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) f.GetValue(box)))
                                       box.Close()
                                   End Sub
            timer.Start()
            ClickOn(form.Controls("buttonFlatM1"))
            ' The expected text is searched for in the joined string fields, with the two lines
            ' separated by vbNewLine.
            Assert.Contains("MetroColorPicker v1.0.0" & vbNewLine & "Email: picker.author@mail.example", message)
        End Using
    End Sub
End Class
