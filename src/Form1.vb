''' <summary>
''' Shows metroColorPicker1's ColorInitial in pictureBox1 at load and on each ColorChanged, and
''' copies it to the form background only when button2 is clicked.
''' </summary>
Public Class Form1
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.BackColor = metroColorPicker1.ColorInitial
    End Sub

    Private Sub buttonFlatM1_Click(sender As Object, e As EventArgs) Handles buttonFlatM1.Click
        MsgBox("MetroColorPicker v1.0.0" & vbNewLine & "Email: picker.author@mail.example ")
    End Sub

    Private Sub metroColorPicker1_ColorChanged(EventNumber As Integer) Handles metroColorPicker1.ColorChanged
        pictureBox1.BackColor = metroColorPicker1.ColorInitial
    End Sub

    ''' <summary>
    ''' Seeds the preview before any ColorChanged event arrives.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pictureBox1.BackColor = metroColorPicker1.ColorInitial
    End Sub
End Class
