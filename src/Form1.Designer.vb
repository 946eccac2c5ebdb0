<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.buttonFlatM1 = New MetroColorPicker.ButtonFlatM()
        Me.button2 = New System.Windows.Forms.Button()
        Me.metroColorPicker1 = New MetroColorPicker.MetroColorPicker()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'buttonFlatM1
        '
        Me.buttonFlatM1.BackColor = System.Drawing.Color.Transparent
        Me.buttonFlatM1.BaseColor = System.Drawing.Color.Lime
        Me.buttonFlatM1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.buttonFlatM1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.buttonFlatM1.Location = New System.Drawing.Point(164, 239)
        Me.buttonFlatM1.Name = "buttonFlatM1"
        Me.buttonFlatM1.Rounded = False
        Me.buttonFlatM1.Size = New System.Drawing.Size(106, 20)
        Me.buttonFlatM1.TabIndex = 8
        Me.buttonFlatM1.Text = "About"
        Me.buttonFlatM1.TextColor = System.Drawing.Color.White
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(157, 12)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(113, 23)
        Me.button2.TabIndex = 7
        Me.button2.Text = "Change BackColor"
        Me.button2.UseVisualStyleBackColor = True
        '
        'metroColorPicker1
        '
        Me.metroColorPicker1.BackColor = System.Drawing.Color.Transparent
        Me.metroColorPicker1.ColorInitial = System.Drawing.Color.FromArgb(CType(CType(246, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.metroColorPicker1.Location = New System.Drawing.Point(10, 12)
        Me.metroColorPicker1.Name = "metroColorPicker1"
        Me.metroColorPicker1.Size = New System.Drawing.Size(60, 25)
        Me.metroColorPicker1.TabIndex = 6
        '
        'pictureBox1
        '
        Me.pictureBox1.Location = New System.Drawing.Point(10, 45)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(260, 188)
        Me.pictureBox1.TabIndex = 5
        Me.pictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 271)
        Me.Controls.Add(Me.buttonFlatM1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.metroColorPicker1)
        Me.Controls.Add(Me.pictureBox1)
        Me.Name = "Form1"
        Me.Text = "MetroColorPicker-Demo"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents buttonFlatM1 As MetroColorPicker.ButtonFlatM
    Private WithEvents button2 As System.Windows.Forms.Button
    Private WithEvents metroColorPicker1 As MetroColorPicker.MetroColorPicker
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
End Class
