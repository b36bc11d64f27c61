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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("txt file", 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.icons = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblmoney = New System.Windows.Forms.Label()
        Me.lblgunstrenght = New System.Windows.Forms.Label()
        Me.lbllevel = New System.Windows.Forms.Label()
        Me.pnllevelend = New System.Windows.Forms.Panel()
        Me.btnshop = New System.Windows.Forms.Button()
        Me.btncontinue = New System.Windows.Forms.Button()
        Me.txtlevelinfo = New System.Windows.Forms.TextBox()
        Me.pnlShop = New System.Windows.Forms.Panel()
        Me.btnleaveshop = New System.Windows.Forms.Button()
        Me.btnupgradegun = New System.Windows.Forms.Button()
        Me.lblgunupgrade = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnllevelend.SuspendLayout()
        Me.pnlShop.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView1.LargeImageList = Me.icons
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(342, 245)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'icons
        '
        Me.icons.ImageStream = CType(resources.GetObject("icons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.icons.TransparentColor = System.Drawing.Color.Transparent
        Me.icons.Images.SetKeyName(0, "txt.jpg")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblmoney)
        Me.Panel1.Controls.Add(Me.lblgunstrenght)
        Me.Panel1.Controls.Add(Me.lbllevel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 245)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 47)
        Me.Panel1.TabIndex = 1
        '
        'lblmoney
        '
        Me.lblmoney.AutoSize = True
        Me.lblmoney.Location = New System.Drawing.Point(174, 26)
        Me.lblmoney.Name = "lblmoney"
        Me.lblmoney.Size = New System.Drawing.Size(42, 13)
        Me.lblmoney.TabIndex = 2
        Me.lblmoney.Text = "Money:"
        '
        'lblgunstrenght
        '
        Me.lblgunstrenght.AutoSize = True
        Me.lblgunstrenght.Location = New System.Drawing.Point(12, 26)
        Me.lblgunstrenght.Name = "lblgunstrenght"
        Me.lblgunstrenght.Size = New System.Drawing.Size(106, 13)
        Me.lblgunstrenght.TabIndex = 1
        Me.lblgunstrenght.Text = "Gun Strength: 1 Byte"
        '
        'lbllevel
        '
        Me.lbllevel.AutoSize = True
        Me.lbllevel.Location = New System.Drawing.Point(12, 9)
        Me.lbllevel.Name = "lbllevel"
        Me.lbllevel.Size = New System.Drawing.Size(97, 13)
        Me.lbllevel.TabIndex = 0
        Me.lbllevel.Text = "Level 1: The txt file"
        '
        'pnllevelend
        '
        Me.pnllevelend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnllevelend.Controls.Add(Me.btnshop)
        Me.pnllevelend.Controls.Add(Me.btncontinue)
        Me.pnllevelend.Controls.Add(Me.txtlevelinfo)
        Me.pnllevelend.Location = New System.Drawing.Point(15, 39)
        Me.pnllevelend.Name = "pnllevelend"
        Me.pnllevelend.Size = New System.Drawing.Size(315, 181)
        Me.pnllevelend.TabIndex = 2
        Me.pnllevelend.Visible = False
        '
        'btnshop
        '
        Me.btnshop.Location = New System.Drawing.Point(17, 148)
        Me.btnshop.Name = "btnshop"
        Me.btnshop.Size = New System.Drawing.Size(138, 23)
        Me.btnshop.TabIndex = 2
        Me.btnshop.Text = "Shop"
        Me.btnshop.UseVisualStyleBackColor = True
        '
        'btncontinue
        '
        Me.btncontinue.Location = New System.Drawing.Point(161, 148)
        Me.btncontinue.Name = "btncontinue"
        Me.btncontinue.Size = New System.Drawing.Size(138, 23)
        Me.btncontinue.TabIndex = 1
        Me.btncontinue.Text = "Continue"
        Me.btncontinue.UseVisualStyleBackColor = True
        '
        'txtlevelinfo
        '
        Me.txtlevelinfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtlevelinfo.Location = New System.Drawing.Point(0, 0)
        Me.txtlevelinfo.Multiline = True
        Me.txtlevelinfo.Name = "txtlevelinfo"
        Me.txtlevelinfo.Size = New System.Drawing.Size(313, 142)
        Me.txtlevelinfo.TabIndex = 0
        '
        'pnlShop
        '
        Me.pnlShop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlShop.Controls.Add(Me.btnleaveshop)
        Me.pnlShop.Controls.Add(Me.btnupgradegun)
        Me.pnlShop.Controls.Add(Me.lblgunupgrade)
        Me.pnlShop.Location = New System.Drawing.Point(12, 12)
        Me.pnlShop.Name = "pnlShop"
        Me.pnlShop.Size = New System.Drawing.Size(318, 227)
        Me.pnlShop.TabIndex = 3
        Me.pnlShop.Visible = False
        '
        'btnleaveshop
        '
        Me.btnleaveshop.Location = New System.Drawing.Point(226, 176)
        Me.btnleaveshop.Name = "btnleaveshop"
        Me.btnleaveshop.Size = New System.Drawing.Size(88, 48)
        Me.btnleaveshop.TabIndex = 2
        Me.btnleaveshop.Text = "Leave Shop"
        Me.btnleaveshop.UseVisualStyleBackColor = True
        '
        'btnupgradegun
        '
        Me.btnupgradegun.Location = New System.Drawing.Point(21, 43)
        Me.btnupgradegun.Name = "btnupgradegun"
        Me.btnupgradegun.Size = New System.Drawing.Size(149, 29)
        Me.btnupgradegun.TabIndex = 1
        Me.btnupgradegun.Text = "+1 Byte Per Shot"
        Me.btnupgradegun.UseVisualStyleBackColor = True
        '
        'lblgunupgrade
        '
        Me.lblgunupgrade.AutoSize = True
        Me.lblgunupgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgunupgrade.Location = New System.Drawing.Point(18, 27)
        Me.lblgunupgrade.Name = "lblgunupgrade"
        Me.lblgunupgrade.Size = New System.Drawing.Size(152, 13)
        Me.lblgunupgrade.TabIndex = 0
        Me.lblgunupgrade.Text = "Upgrade Gun Strength $1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 292)
        Me.Controls.Add(Me.pnlShop)
        Me.Controls.Add(Me.pnllevelend)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "File Wars 0.1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnllevelend.ResumeLayout(False)
        Me.pnllevelend.PerformLayout()
        Me.pnlShop.ResumeLayout(False)
        Me.pnlShop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents icons As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblgunstrenght As System.Windows.Forms.Label
    Friend WithEvents lbllevel As System.Windows.Forms.Label
    Friend WithEvents pnllevelend As System.Windows.Forms.Panel
    Friend WithEvents btnshop As System.Windows.Forms.Button
    Friend WithEvents btncontinue As System.Windows.Forms.Button
    Friend WithEvents txtlevelinfo As System.Windows.Forms.TextBox
    Friend WithEvents pnlShop As System.Windows.Forms.Panel
    Friend WithEvents btnleaveshop As System.Windows.Forms.Button
    Friend WithEvents btnupgradegun As System.Windows.Forms.Button
    Friend WithEvents lblgunupgrade As System.Windows.Forms.Label
    Friend WithEvents lblmoney As System.Windows.Forms.Label

End Class
