Imports System.Reflection
Imports file_wars
Imports Xunit

Public Class Form1Tests

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Clicks the list as a user would: the item under the cursor (if any) is selected first.
    Private Shared Sub Shoot(form As Form1, index As Integer, Optional times As Integer = 1)
        ' Each pass clears the selection and reselects by index, so after a file is destroyed and
        ' removed the index points into the list as it now stands.
        For n = 1 To times
            form.ListView1.SelectedIndices.Clear()
            If index >= 0 Then form.ListView1.Items(index).Selected = True
            ' Control.OnClick is protected, so it is called through reflection to raise the
            ' ListView's Click handlers directly, with whatever selection was just set.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.ListView1, {EventArgs.Empty})
        Next
    End Sub

    Private Shared Function Listed(form As Form1) As String()
        ' Each item's text carries the file name and its size on separate lines, so joining them
        ' with " | " gives one string per item to compare.
        Return form.ListView1.Items.Cast(Of ListViewItem).Select(Function(item) item.Text.Replace(Environment.NewLine, " | ")).ToArray()
    End Function

    <Fact>
    Public Sub Start_ListsLogTxtWithItsIcon()
        Using form = Shown()
            Assert.Equal({"log.txt | Size: 20 Bytes"}, Listed(form))
            Assert.Equal(0, form.ListView1.Items(0).ImageIndex)
            ' The image list holds exactly one icon, which the single listed file uses at index 0.
            Assert.Equal(1, form.icons.Images.Count)
            Assert.Equal("Money: 0", form.lblmoney.Text)
            Assert.Equal("Gun Strength: 1 Bytes", form.lblgunstrenght.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Shoot_CutsSizeByGunStrength_AndDestroyedFilePaysATenth()
        Using form = Shown()
            ' With gun strength 1, one shot takes log.txt from 20 to 19 bytes, and 19 more shots
            ' bring it to 0 and remove it from the list; money goes from 0 to 2, a tenth of the 20
            ' bytes.
            Shoot(form, 0)
            Assert.Equal({"log.txt | Size: 19 Bytes"}, Listed(form))
            Shoot(form, 0, 19)
            Assert.Empty(Listed(form))
            Assert.Equal("Money: 2", form.lblmoney.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LevelEnd_ShowsPanelWithTheLevelsText()
        Using form = Shown()
            Assert.False(form.pnllevelend.Visible)
            ' Twenty shots at strength 1 destroy log.txt, the only file on level 1, and that ends
            ' the level.
            Shoot(form, 0, 20)
            Assert.True(form.pnllevelend.Visible)
            Assert.StartsWith("Congratulations computer log found", form.txtlevelinfo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Shop_UpgradesGunForOneMoney_AndLeavingReturnsToLevelEnd()
        Using form = Shown()
            ' Clearing level 1 leaves 2 money, which the upgrade steps below spend.
            Shoot(form, 0, 20)
            form.btnshop.PerformClick()
            Assert.True(form.pnlShop.Visible)
            Assert.False(form.pnllevelend.Visible)
            form.btnupgradegun.PerformClick()
            Assert.Equal("Money: 1", form.lblmoney.Text)
            Assert.Equal("Gun Strength: 2 Bytes", form.lblgunstrenght.Text)
            ' The first of these two clicks spends the last money; the second finds 0 and leaves
            ' money at 0 and strength at 3 bytes.
            form.btnupgradegun.PerformClick()
            form.btnupgradegun.PerformClick()
            Assert.Equal("Money: 0", form.lblmoney.Text)
            Assert.Equal("Gun Strength: 3 Bytes", form.lblgunstrenght.Text)
            form.btnleaveshop.PerformClick()
            Assert.False(form.pnlShop.Visible)
            Assert.True(form.pnllevelend.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Continue_ListsTheLevel2Files()
        Using form = Shown()
            Shoot(form, 0, 20)
            form.btncontinue.PerformClick()
            Assert.False(form.pnllevelend.Visible)
            ' The level 2 files are listed in this order, so help.txt is at index 1 until
            ' versionhistory.txt is removed.
            Assert.Equal({"versionhistory.txt | Size: 20 Bytes", "help.txt | Size: 35 Bytes"}, Listed(form))
            Assert.Equal("Level 2: .bat is a virus", form.lbllevel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Shoot_WithNothingSelectedHitsNoFile_AndHelpTxtPaysFour()
        Using form = Shown()
            ' Index -1 leaves nothing selected, so the click hits no file and log.txt keeps all 20
            ' bytes.
            Shoot(form, -1)
            Assert.Equal({"log.txt | Size: 20 Bytes"}, Listed(form))
            Shoot(form, 0, 20)
            form.btncontinue.PerformClick()
            ' Thirty-five shots at strength 1 destroy help.txt at index 1; money goes from 2 to 6,
            ' so this file pays 4.
            Shoot(form, 1, 35)
            Assert.Equal({"versionhistory.txt | Size: 20 Bytes"}, Listed(form))
            Assert.Equal("Money: 6", form.lblmoney.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Level2_HelpTxtCanBeShotAfterVersionHistory_AndEndsTheLevel()
        Using form = Shown()
            Shoot(form, 0, 20)
            form.btncontinue.PerformClick()
            ' Once versionhistory.txt is gone, help.txt moves up to index 0, which the next shots
            ' target.
            Shoot(form, 0, 20)
            Assert.Equal({"help.txt | Size: 35 Bytes"}, Listed(form))
            Shoot(form, 0, 35)
            Assert.True(form.pnllevelend.Visible)
            Assert.StartsWith("Basic antivirus Destroyed", form.txtlevelinfo.Text)
            ' Money is 2 from level 1, plus 2 from versionhistory.txt, plus 4 from help.txt.
            Assert.Equal("Money: 8", form.lblmoney.Text)
        End Using
    End Sub
End Class
