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
        Me.btnmake = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btncomputericon = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.computericonpreview = New System.Windows.Forms.PictureBox()
        Me.computericonsel = New System.Windows.Forms.OpenFileDialog()
        Me.userfilesiconsel = New System.Windows.Forms.OpenFileDialog()
        Me.userfileiconpreview = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnuserfileicon = New System.Windows.Forms.Button()
        Me.networkiconpreview = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnnetworkicon = New System.Windows.Forms.Button()
        Me.networkiconsel = New System.Windows.Forms.OpenFileDialog()
        Me.recyclebinfulliconsel = New System.Windows.Forms.OpenFileDialog()
        Me.recyclebinemptysel = New System.Windows.Forms.OpenFileDialog()
        Me.recyclebinfulliconpreview = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnrecyclebinfull = New System.Windows.Forms.Button()
        Me.recyclebinemptyiconpreview = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnrecyclebinempty = New System.Windows.Forms.Button()
        CType(Me.computericonpreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.userfileiconpreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.networkiconpreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.recyclebinfulliconpreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.recyclebinemptyiconpreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnmake
        '
        Me.btnmake.Location = New System.Drawing.Point(151, 250)
        Me.btnmake.Name = "btnmake"
        Me.btnmake.Size = New System.Drawing.Size(149, 23)
        Me.btnmake.TabIndex = 0
        Me.btnmake.Text = "Make"
        Me.btnmake.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "Save Theme"
        '
        'btncomputericon
        '
        Me.btncomputericon.Location = New System.Drawing.Point(67, 12)
        Me.btncomputericon.Name = "btncomputericon"
        Me.btncomputericon.Size = New System.Drawing.Size(62, 48)
        Me.btncomputericon.TabIndex = 2
        Me.btncomputericon.Text = "Browse"
        Me.btncomputericon.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Computer"
        '
        'computericonpreview
        '
        Me.computericonpreview.Location = New System.Drawing.Point(17, 25)
        Me.computericonpreview.Name = "computericonpreview"
        Me.computericonpreview.Size = New System.Drawing.Size(32, 32)
        Me.computericonpreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.computericonpreview.TabIndex = 4
        Me.computericonpreview.TabStop = False
        '
        'computericonsel
        '
        Me.computericonsel.FileName = ""
        Me.computericonsel.Filter = "Icon (*.ico)|*.ico"
        '
        'userfilesiconsel
        '
        Me.userfilesiconsel.FileName = ""
        '
        'userfileiconpreview
        '
        Me.userfileiconpreview.Location = New System.Drawing.Point(17, 79)
        Me.userfileiconpreview.Name = "userfileiconpreview"
        Me.userfileiconpreview.Size = New System.Drawing.Size(32, 32)
        Me.userfileiconpreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.userfileiconpreview.TabIndex = 7
        Me.userfileiconpreview.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "User Files"
        '
        'btnuserfileicon
        '
        Me.btnuserfileicon.Location = New System.Drawing.Point(67, 66)
        Me.btnuserfileicon.Name = "btnuserfileicon"
        Me.btnuserfileicon.Size = New System.Drawing.Size(62, 48)
        Me.btnuserfileicon.TabIndex = 5
        Me.btnuserfileicon.Text = "Browse"
        Me.btnuserfileicon.UseVisualStyleBackColor = True
        '
        'networkiconpreview
        '
        Me.networkiconpreview.Location = New System.Drawing.Point(17, 133)
        Me.networkiconpreview.Name = "networkiconpreview"
        Me.networkiconpreview.Size = New System.Drawing.Size(32, 32)
        Me.networkiconpreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.networkiconpreview.TabIndex = 10
        Me.networkiconpreview.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Network"
        '
        'btnnetworkicon
        '
        Me.btnnetworkicon.Location = New System.Drawing.Point(67, 120)
        Me.btnnetworkicon.Name = "btnnetworkicon"
        Me.btnnetworkicon.Size = New System.Drawing.Size(62, 48)
        Me.btnnetworkicon.TabIndex = 8
        Me.btnnetworkicon.Text = "Browse"
        Me.btnnetworkicon.UseVisualStyleBackColor = True
        '
        'networkiconsel
        '
        Me.networkiconsel.FileName = ""
        '
        'recyclebinfulliconsel
        '
        Me.recyclebinfulliconsel.FileName = ""
        '
        'recyclebinemptysel
        '
        Me.recyclebinemptysel.FileName = ""
        '
        'recyclebinfulliconpreview
        '
        Me.recyclebinfulliconpreview.Location = New System.Drawing.Point(17, 187)
        Me.recyclebinfulliconpreview.Name = "recyclebinfulliconpreview"
        Me.recyclebinfulliconpreview.Size = New System.Drawing.Size(32, 32)
        Me.recyclebinfulliconpreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.recyclebinfulliconpreview.TabIndex = 13
        Me.recyclebinfulliconpreview.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Bin Full"
        '
        'btnrecyclebinfull
        '
        Me.btnrecyclebinfull.Location = New System.Drawing.Point(67, 171)
        Me.btnrecyclebinfull.Name = "btnrecyclebinfull"
        Me.btnrecyclebinfull.Size = New System.Drawing.Size(62, 48)
        Me.btnrecyclebinfull.TabIndex = 11
        Me.btnrecyclebinfull.Text = "Browse"
        Me.btnrecyclebinfull.UseVisualStyleBackColor = True
        '
        'recyclebinemptyiconpreview
        '
        Me.recyclebinemptyiconpreview.Location = New System.Drawing.Point(17, 241)
        Me.recyclebinemptyiconpreview.Name = "recyclebinemptyiconpreview"
        Me.recyclebinemptyiconpreview.Size = New System.Drawing.Size(32, 32)
        Me.recyclebinemptyiconpreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.recyclebinemptyiconpreview.TabIndex = 16
        Me.recyclebinemptyiconpreview.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Bin Empty"
        '
        'btnrecyclebinempty
        '
        Me.btnrecyclebinempty.Location = New System.Drawing.Point(67, 225)
        Me.btnrecyclebinempty.Name = "btnrecyclebinempty"
        Me.btnrecyclebinempty.Size = New System.Drawing.Size(62, 48)
        Me.btnrecyclebinempty.TabIndex = 14
        Me.btnrecyclebinempty.Text = "Browse"
        Me.btnrecyclebinempty.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 287)
        Me.Controls.Add(Me.recyclebinemptyiconpreview)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnrecyclebinempty)
        Me.Controls.Add(Me.recyclebinfulliconpreview)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnrecyclebinfull)
        Me.Controls.Add(Me.networkiconpreview)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnnetworkicon)
        Me.Controls.Add(Me.userfileiconpreview)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnuserfileicon)
        Me.Controls.Add(Me.computericonpreview)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btncomputericon)
        Me.Controls.Add(Me.btnmake)
        Me.Name = "Form1"
        Me.Text = "velriria Windows Modder 0.2"
        CType(Me.computericonpreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.userfileiconpreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.networkiconpreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.recyclebinfulliconpreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.recyclebinemptyiconpreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnmake As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btncomputericon As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents computericonpreview As System.Windows.Forms.PictureBox
    Friend WithEvents computericonsel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents userfilesiconsel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents userfileiconpreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnuserfileicon As System.Windows.Forms.Button
    Friend WithEvents networkiconpreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnnetworkicon As System.Windows.Forms.Button
    Friend WithEvents networkiconsel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents recyclebinfulliconsel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents recyclebinemptysel As System.Windows.Forms.OpenFileDialog
    Friend WithEvents recyclebinfulliconpreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnrecyclebinfull As System.Windows.Forms.Button
    Friend WithEvents recyclebinemptyiconpreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnrecyclebinempty As System.Windows.Forms.Button

End Class
