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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.emititem = New System.Windows.Forms.Timer(Me.components)
        Me.btnsand = New System.Windows.Forms.Button()
        Me.btnmetal = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnwater = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnreset = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 20
        '
        'emititem
        '
        Me.emititem.Interval = 20
        '
        'btnsand
        '
        Me.btnsand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnsand.BackColor = System.Drawing.Color.Gold
        Me.btnsand.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnsand.FlatAppearance.BorderSize = 2
        Me.btnsand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsand.ForeColor = System.Drawing.Color.Black
        Me.btnsand.Location = New System.Drawing.Point(3, 3)
        Me.btnsand.Name = "btnsand"
        Me.btnsand.Size = New System.Drawing.Size(75, 23)
        Me.btnsand.TabIndex = 1
        Me.btnsand.Text = "Sand"
        Me.btnsand.UseVisualStyleBackColor = False
        '
        'btnmetal
        '
        Me.btnmetal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnmetal.BackColor = System.Drawing.Color.Gray
        Me.btnmetal.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnmetal.FlatAppearance.BorderSize = 2
        Me.btnmetal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnmetal.ForeColor = System.Drawing.Color.White
        Me.btnmetal.Location = New System.Drawing.Point(3, 32)
        Me.btnmetal.Name = "btnmetal"
        Me.btnmetal.Size = New System.Drawing.Size(75, 23)
        Me.btnmetal.TabIndex = 2
        Me.btnmetal.Text = "Metal"
        Me.btnmetal.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btndelete.BackColor = System.Drawing.Color.Black
        Me.btndelete.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btndelete.FlatAppearance.BorderSize = 2
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndelete.ForeColor = System.Drawing.Color.White
        Me.btndelete.Location = New System.Drawing.Point(3, 90)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(75, 23)
        Me.btndelete.TabIndex = 3
        Me.btndelete.Text = "Delete"
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'btnwater
        '
        Me.btnwater.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnwater.BackColor = System.Drawing.Color.Blue
        Me.btnwater.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnwater.FlatAppearance.BorderSize = 2
        Me.btnwater.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnwater.ForeColor = System.Drawing.Color.White
        Me.btnwater.Location = New System.Drawing.Point(3, 61)
        Me.btnwater.Name = "btnwater"
        Me.btnwater.Size = New System.Drawing.Size(75, 23)
        Me.btnwater.TabIndex = 4
        Me.btnwater.Text = "Water"
        Me.btnwater.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnreset)
        Me.Panel1.Controls.Add(Me.btnmetal)
        Me.Panel1.Controls.Add(Me.btnwater)
        Me.Panel1.Controls.Add(Me.btnsand)
        Me.Panel1.Controls.Add(Me.btndelete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(272, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(85, 149)
        Me.Panel1.TabIndex = 5
        '
        'btnreset
        '
        Me.btnreset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnreset.BackColor = System.Drawing.Color.Maroon
        Me.btnreset.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnreset.FlatAppearance.BorderSize = 2
        Me.btnreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnreset.ForeColor = System.Drawing.Color.White
        Me.btnreset.Location = New System.Drawing.Point(3, 119)
        Me.btnreset.Name = "btnreset"
        Me.btnreset.Size = New System.Drawing.Size(75, 23)
        Me.btnreset.TabIndex = 5
        Me.btnreset.Text = "Reset"
        Me.btnreset.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(357, 149)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Pixel Physics 0.3 - © John Sample"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents emititem As System.Windows.Forms.Timer
    Friend WithEvents btnsand As System.Windows.Forms.Button
    Friend WithEvents btnmetal As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnwater As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnreset As System.Windows.Forms.Button

End Class
