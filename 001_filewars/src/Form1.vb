''' <summary>
''' A click game in which the list view shows each living file with its remaining size, and each
''' click on an entry takes the gun strength off that file's size. refill rebuilds the list, pays
''' money for destroyed files and opens the level-end panel once none are left. From that panel the
''' shop trades money for gun strength, and continue raises the level so that setuplevel can load
''' new files before refill draws them. Files three to five start destroyed and no shown code
''' revives or draws them.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Earned as a tenth of a destroyed file's full size and spent one per gun upgrade.
    ''' </summary>
    Dim money As Integer = 0
    Dim level As Integer = 1

    Dim amountoffiles As Integer

    Dim filename1 As String = "log.txt"
    Dim filecurrentsize1 As Integer = 20
    Dim filefullsize1 As Integer = 20
    ''' <summary>
    ''' A killed file is left out of the list and its click block is skipped; only setuplevel clears
    ''' the flag.
    ''' </summary>
    Dim file1killed As Boolean = False

    Dim filename2 As String = ""
    Dim filecurrentsize2 As Integer
    Dim filefullsize2 As Integer
    ''' <summary>
    ''' Files two to five start killed, so level 1 shows only log.txt.
    ''' </summary>
    Dim file2killed As Boolean = True

    Dim filename3 As String = ""
    Dim filecurrentsize3 As Integer
    Dim filefullsize3 As Integer
    Dim file3killed As Boolean = True

    Dim filename4 As String = ""
    Dim filecurrentsize4 As Integer
    Dim filefullsize4 As Integer
    Dim file4killed As Boolean = True

    Dim filename5 As String = ""
    Dim filecurrentsize5 As Integer
    Dim filefullsize5 As Integer
    Dim file5killed As Boolean = True

    Dim gundamage As Integer = 1



    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ' Stays -1 when nothing is selected.
        Dim clickedindex As Integer = -1
        If ListView1.SelectedIndices.Count > 0 Then
            clickedindex = ListView1.SelectedIndices.Item(0)
        End If
        ' File 2 is listed first once file 1 is destroyed. Its place is taken before any block
        ' runs, so a shot that destroys file 1 does not also hit file 2.
        Dim file2index As Integer = If(file1killed, 0, 1)
        If file1killed = False Then
            ' A clickedindex of -1 matches no file.
            If clickedindex = 0 Then
                filecurrentsize1 -= gundamage
                ' The hit path runs refill twice, here and again at the end. With 20 bytes and gun
                ' strength 1, the twentieth click leaves the size at 0. This refill still lists
                ' the file, pays 2 money and marks it killed, and the final refill drops it from
                ' the list.
                refill()
            End If
        End If
        If file2killed = False Then
            If clickedindex = file2index Then
                filecurrentsize2 -= gundamage
                refill()
            End If
        End If
        If file3killed = False Then
            If clickedindex = 2 Then
                filecurrentsize3 -= gundamage
                refill()
            End If
        End If
        If file4killed = False Then
            If clickedindex = 3 Then
                filecurrentsize4 -= gundamage
                refill()
            End If
        End If
        If file5killed = False Then
            If clickedindex = 4 Then
                filecurrentsize5 -= gundamage
                refill()
            End If
        End If
        ' Also runs on clicks that hit no file.
        refill()
    End Sub
    Private Sub refill()
        ' A file killed during this pass is still counted, so the level only ends on the next
        ' refill.
        amountoffiles = 0

        ' Items are added in file-number order, which the click handler's index mapping relies on.
        ListView1.Items.Clear()
        If file1killed = False Then
            ListView1.Items.Add(filename1 & Environment.NewLine & "Size: " & filecurrentsize1 & " Bytes", 0)
            amountoffiles += 1
            ' The test is simply a size below 1, so a shot that overshoots into negative sizes
            ' also destroys the file.
            If filecurrentsize1 = 0 Or filecurrentsize1 < 1 Then
                ' The division gives a fractional value that is rounded when stored as an Integer,
                ' with halves going to the even number: 35 gives 3.5, which becomes 4.
                money = money + (filefullsize1 / 10)
                file1killed = True
            End If
        End If

        If file2killed = False Then
            ListView1.Items.Add(filename2 & Environment.NewLine & "Size: " & filecurrentsize2 & " Bytes", 0)
            amountoffiles += 1
            If filecurrentsize2 = 0 Or filecurrentsize2 < 1 Then
                money = money + (filefullsize2 / 10)
                file2killed = True
            End If
        End If
        If amountoffiles = 0 Then
            Call levelendtext()
            Call textupdate()
        End If

        lblmoney.Text = "Money: " & money
        lblgunstrenght.Text = "Gun Strength: " & gundamage & " Bytes"

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refill()
    End Sub

    ''' <summary>
    ''' The level is raised before setuplevel because setuplevel picks its files by the new level;
    ''' past level 2 it loads nothing, so refill reopens the level-end panel.
    ''' </summary>
    Private Sub btncontinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncontinue.Click
        pnllevelend.Hide()
        level += 1
        If level = 2 Then
            lbllevel.Text = "Level 2: .bat is a virus"
        End If
        Call setuplevel()
        refill()
    End Sub

    Private Sub btnupgradegun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupgradegun.Click
        ' An upgrade costs 1 money and needs at least that much.
        If money = 1 Or money > 1 Then
            money = money - 1
            gundamage = gundamage + 1
        End If
        ' The labels are refreshed here because refill is not called.
        Call textupdate()
    End Sub

    Private Sub btnleaveshop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnleaveshop.Click
        pnlShop.Hide()
        pnllevelend.Show()
    End Sub

    Private Sub btnshop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnshop.Click
        pnlShop.Show()
        pnllevelend.Hide()
    End Sub

    ''' <summary>
    ''' Resets each file to its full size and clears its killed flag; only level 2 has files
    ''' defined.
    ''' </summary>
    Private Sub setuplevel()
        If level = 2 Then
            filename1 = "versionhistory.txt"
            filecurrentsize1 = 20
            filefullsize1 = 20
            file1killed = False

            filename2 = "help.txt"
            filecurrentsize2 = 35
            filefullsize2 = 35
            file2killed = False
        End If

    End Sub

    Private Sub textupdate()
        lblmoney.Text = "Money: " & money
        lblgunstrenght.Text = "Gun Strength: " & gundamage & " Bytes"
    End Sub
    ''' <summary>
    ''' The text shown depends on the level that has just been finished.
    ''' </summary>
    Private Sub levelendtext()
        pnllevelend.Show()
        If level = 1 Then
            txtlevelinfo.Text = "Congratulations computer log found" & Environment.NewLine & Environment.NewLine & "After analizing the text file you have discovered the areas of the computer that all the users files are stored on. Unfortunatly basic antivirus software is enabled so you need to destory it before destroying all the other computers files"
        End If
        If level = 2 Then
            txtlevelinfo.Text = "Basic antivirus Destroyed" & Environment.NewLine & Environment.NewLine & "It appears that there are lots of antivirus programs installed on the computer and also other types of software which are going to prevent you from completly destorying the computer. You need to work out how each piece of software works before you can successfully destroy everything"
        End If
        If level = 2 Then
            lbllevel.Text = "Level 2: antivirus"
        End If
    End Sub


End Class
