''' <summary>
''' What the program does, each through Form1 as the program shows it, in a temporary working folder
''' that holds the shipped list files and pictures. One class, so that no two tests run at once
''' in the process-wide working folder.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' The child process of the button's test: shows Form1 and clicks Button1, which ends it.
    ''' </summary>
    Public Shared Sub Main()
        CType(ShowForm().Controls("Button1"), Button).PerformClick()
    End Sub

    Private Shared Sub NewRunFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each shipped In {"Load", "Images"}
            Directory.CreateDirectory(Path.Combine(folder, shipped))
            For Each file In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, shipped))
                System.IO.File.Copy(file, Path.Combine(folder, shipped, Path.GetFileName(file)))
            Next
        Next
        Directory.SetCurrentDirectory(folder)
    End Sub

    Private Shared Function ShowForm() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>Writes a pack whose content is its own path, so that each pack is told apart.</summary>
    Private Shared Sub WritePack(pack As String)
        Directory.CreateDirectory(Path.GetDirectoryName(pack))
        File.WriteAllText(pack, pack)
    End Sub

    <Fact>
    Public Sub ShowingTheFormFillsBothListsAndShowsTheOverview()
        NewRunFolder()
        Dim form = ShowForm()
        Assert.Equal(File.ReadAllLines("Load/Weapons_mp.txt"), CType(form.Controls("ComboBox1"), ComboBox).Items.Cast(Of String)())
        Assert.Equal(File.ReadAllLines("Load/Guns_and_Snipers_mp.txt"), CType(form.Controls("ComboBox2"), ComboBox).Items.Cast(Of String)())
        Assert.Equal("Choose Call of Duty Black Ops 3 weapons to be played in Call of Duty 4 game", form.Controls("Label1").Text)
        Assert.Equal("Choose Call of Duty Black Ops 3 guns and snipers to be played in Call of Duty 4 game", form.Controls("Label2").Text)
    End Sub

    <Fact>
    Public Sub ChoosingAWeaponShowsItAndReplacesTheWeaponPack()
        NewRunFolder()
        WritePack("Weapons Update/KN-44/zz_weapons.iwd")
        WritePack("Weapons Update/MX Garand/zz_weapons.iwd")
        Dim form = ShowForm()
        Dim list = CType(form.Controls("ComboBox1"), ComboBox)
        Dim picture = CType(form.Controls("PictureBox1"), PictureBox)
        Dim overview = picture.Image
        list.SelectedIndex = 1
        Assert.NotSame(overview, picture.Image)
        Assert.Equal("In game: AK47 (without attachments, silencer, red dot sight, acog)", form.Controls("Label1").Text)
        Assert.Equal("Weapons Update/KN-44/zz_weapons.iwd", File.ReadAllText("zz_weapons.iwd"))
        list.SelectedIndex = 2
        Assert.Equal("Weapons Update/MX Garand/zz_weapons.iwd", File.ReadAllText("zz_weapons.iwd"))
        ' KRM-262's pack is missing: the old pack is deleted, nothing takes its place, and the label says so.
        list.SelectedIndex = 3
        Assert.Contains("KRM-262", form.Controls("Label1").Text)
        Assert.False(File.Exists("zz_weapons.iwd"))
    End Sub

    <Fact>
    Public Sub ChoosingAGunOrSniperWritesItsPackBesideTheWeaponPack()
        NewRunFolder()
        WritePack("Guns Update/L-CAR 9/zz_weapons.iwd")
        WritePack("Snipers Update/Drakon/zz_weapons.iwd")
        File.WriteAllText("zz_weapons.iwd", "weapon pack")
        Dim form = ShowForm()
        Dim list = CType(form.Controls("ComboBox2"), ComboBox)
        Dim picture = CType(form.Controls("PictureBox2"), PictureBox)
        Dim overview = picture.Image
        list.SelectedIndex = 1
        Assert.NotSame(overview, picture.Image)
        Assert.Equal("In game: USP.45 (without attachement, silencer)", form.Controls("Label2").Text)
        Assert.Equal("Guns Update/L-CAR 9/zz_weapons.iwd", File.ReadAllText("zzz_weapons.iwd"))
        list.SelectedIndex = 4
        Assert.Equal("Snipers Update/Drakon/zz_weapons.iwd", File.ReadAllText("zzz_weapons.iwd"))
        Assert.Equal("weapon pack", File.ReadAllText("zz_weapons.iwd"))
    End Sub

    <Fact>
    Public Sub ShowingTheFormClosesTheRunningGame()
        NewRunFolder()
        File.Copy("/bin/sleep", "iw3mp")
        Dim game = Process.Start(Path.GetFullPath("iw3mp"), "300")
        ShowForm()
        Assert.True(game.WaitForExit(10000))
    End Sub

    <Fact>
    Public Sub TheButtonOpensTheGameShortcutAndEndsTheProgram()
        NewRunFolder()
        Directory.CreateDirectory("Game")
        File.WriteAllText("Game/Steam.lnk", "#!/bin/sh" & vbLf & "echo opened > opened" & vbLf)
        Process.Start("chmod", "+x Game/Steam.lnk").WaitForExit()
        Dim child = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(Form1Tests).Assembly.CodeBase).LocalPath & """") With {.UseShellExecute = False})
        Assert.True(child.WaitForExit(60000))
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists("opened"), 10000))
    End Sub
End Class
