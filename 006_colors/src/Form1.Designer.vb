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
        Me.color1 = New System.Windows.Forms.PictureBox()
        Me.color2 = New System.Windows.Forms.PictureBox()
        Me.color4 = New System.Windows.Forms.PictureBox()
        Me.color3 = New System.Windows.Forms.PictureBox()
        Me.color6 = New System.Windows.Forms.PictureBox()
        Me.color5 = New System.Windows.Forms.PictureBox()
        Me.rgb1 = New System.Windows.Forms.Label()
        Me.rgb2 = New System.Windows.Forms.Label()
        Me.rgb3 = New System.Windows.Forms.Label()
        Me.rgb6 = New System.Windows.Forms.Label()
        Me.rgb5 = New System.Windows.Forms.Label()
        Me.rgb4 = New System.Windows.Forms.Label()
        CType(Me.color1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'color1
        '
        Me.color1.BackColor = System.Drawing.Color.Red
        Me.color1.Location = New System.Drawing.Point(12, 12)
        Me.color1.Name = "color1"
        Me.color1.Size = New System.Drawing.Size(100, 100)
        Me.color1.TabIndex = 0
        Me.color1.TabStop = False
        '
        'color2
        '
        Me.color2.BackColor = System.Drawing.Color.Blue
        Me.color2.Location = New System.Drawing.Point(140, 12)
        Me.color2.Name = "color2"
        Me.color2.Size = New System.Drawing.Size(100, 100)
        Me.color2.TabIndex = 1
        Me.color2.TabStop = False
        '
        'color4
        '
        Me.color4.BackColor = System.Drawing.Color.Green
        Me.color4.Location = New System.Drawing.Point(12, 149)
        Me.color4.Name = "color4"
        Me.color4.Size = New System.Drawing.Size(100, 100)
        Me.color4.TabIndex = 3
        Me.color4.TabStop = False
        '
        'color3
        '
        Me.color3.BackColor = System.Drawing.Color.Yellow
        Me.color3.Location = New System.Drawing.Point(271, 12)
        Me.color3.Name = "color3"
        Me.color3.Size = New System.Drawing.Size(100, 100)
        Me.color3.TabIndex = 4
        Me.color3.TabStop = False
        '
        'color6
        '
        Me.color6.BackColor = System.Drawing.Color.White
        Me.color6.Location = New System.Drawing.Point(271, 149)
        Me.color6.Name = "color6"
        Me.color6.Size = New System.Drawing.Size(100, 100)
        Me.color6.TabIndex = 6
        Me.color6.TabStop = False
        '
        'color5
        '
        Me.color5.BackColor = System.Drawing.Color.Orange
        Me.color5.Location = New System.Drawing.Point(140, 149)
        Me.color5.Name = "color5"
        Me.color5.Size = New System.Drawing.Size(100, 100)
        Me.color5.TabIndex = 5
        Me.color5.TabStop = False
        '
        'rgb1
        '
        Me.rgb1.AutoSize = True
        Me.rgb1.Location = New System.Drawing.Point(30, 115)
        Me.rgb1.Name = "rgb1"
        Me.rgb1.Size = New System.Drawing.Size(39, 13)
        Me.rgb1.TabIndex = 7
        Me.rgb1.Text = "Label1"
        '
        'rgb2
        '
        Me.rgb2.AutoSize = True
        Me.rgb2.Location = New System.Drawing.Point(163, 115)
        Me.rgb2.Name = "rgb2"
        Me.rgb2.Size = New System.Drawing.Size(39, 13)
        Me.rgb2.TabIndex = 8
        Me.rgb2.Text = "Label1"
        '
        'rgb3
        '
        Me.rgb3.AutoSize = True
        Me.rgb3.Location = New System.Drawing.Point(292, 115)
        Me.rgb3.Name = "rgb3"
        Me.rgb3.Size = New System.Drawing.Size(39, 13)
        Me.rgb3.TabIndex = 9
        Me.rgb3.Text = "Label1"
        '
        'rgb6
        '
        Me.rgb6.AutoSize = True
        Me.rgb6.Location = New System.Drawing.Point(292, 252)
        Me.rgb6.Name = "rgb6"
        Me.rgb6.Size = New System.Drawing.Size(39, 13)
        Me.rgb6.TabIndex = 12
        Me.rgb6.Text = "Label1"
        '
        'rgb5
        '
        Me.rgb5.AutoSize = True
        Me.rgb5.Location = New System.Drawing.Point(163, 252)
        Me.rgb5.Name = "rgb5"
        Me.rgb5.Size = New System.Drawing.Size(39, 13)
        Me.rgb5.TabIndex = 11
        Me.rgb5.Text = "Label4"
        '
        'rgb4
        '
        Me.rgb4.AutoSize = True
        Me.rgb4.Location = New System.Drawing.Point(30, 252)
        Me.rgb4.Name = "rgb4"
        Me.rgb4.Size = New System.Drawing.Size(39, 13)
        Me.rgb4.TabIndex = 10
        Me.rgb4.Text = "Label1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 270)
        Me.Controls.Add(Me.rgb6)
        Me.Controls.Add(Me.rgb5)
        Me.Controls.Add(Me.rgb4)
        Me.Controls.Add(Me.rgb3)
        Me.Controls.Add(Me.rgb2)
        Me.Controls.Add(Me.rgb1)
        Me.Controls.Add(Me.color6)
        Me.Controls.Add(Me.color5)
        Me.Controls.Add(Me.color3)
        Me.Controls.Add(Me.color4)
        Me.Controls.Add(Me.color2)
        Me.Controls.Add(Me.color1)
        Me.Name = "Form1"
        Me.Text = "Colour Mixer"
        CType(Me.color1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents color1 As System.Windows.Forms.PictureBox
    Friend WithEvents color2 As System.Windows.Forms.PictureBox
    Friend WithEvents color4 As System.Windows.Forms.PictureBox
    Friend WithEvents color3 As System.Windows.Forms.PictureBox
    Friend WithEvents color6 As System.Windows.Forms.PictureBox
    Friend WithEvents color5 As System.Windows.Forms.PictureBox
    Friend WithEvents rgb1 As System.Windows.Forms.Label
    Friend WithEvents rgb2 As System.Windows.Forms.Label
    Friend WithEvents rgb3 As System.Windows.Forms.Label
    Friend WithEvents rgb6 As System.Windows.Forms.Label
    Friend WithEvents rgb5 As System.Windows.Forms.Label
    Friend WithEvents rgb4 As System.Windows.Forms.Label

End Class
