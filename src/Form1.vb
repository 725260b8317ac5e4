' Lets the user pick replacement weapon packs from two lists, copies each chosen pack into the
' working directory, then launches the game. Loading fills both combo boxes from text files and
' asks any running iw3mp process to close. Each list's change handler maps the selected index to a
' preview image, a description and a source pack, deleting and then re-copying a fixed destination
' file. The first list always writes zz_weapons.iwd and the second zzz_weapons.iwd, so one pick
' from each can sit side by side. The button opens the game shortcut and ends this program.
Imports System.IO
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'load
        Me.ComboBox1.DataSource = System.IO.File.ReadAllLines("Load\Weapons_mp.txt")
        Me.ComboBox2.DataSource = System.IO.File.ReadAllLines("Load\Guns_and_Snipers_mp.txt")

        'close COD4 (iw3mp) that in background process
        Dim exitgame() As Process = Process.GetProcessesByName("iw3mp")
        For i As Integer = 0 To exitgame.Count - 1
            exitgame(i).CloseMainWindow()
        Next
    End Sub

    ''' <summary>
    ''' Index 0 only shows the intro image and text and copies nothing. Indices 1 to 11 each pick a
    ''' folder under Weapons Update and copy its zz_weapons.iwd to the destination. Any other index,
    ''' including -1 when nothing is selected, changes nothing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Any error jumps to the next statement, so the remaining steps still run; at the end the
        ' label shows the last error, such as a missing image or pack file.
        On Error Resume Next
        ' The previous image is kept so it can be disposed after it is replaced; Image.FromFile
        ' keeps its source file open until the image is disposed.
        Dim oldImage As System.Drawing.Image = PictureBox1.Image
        If ComboBox1.SelectedIndex = 0 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/Call of Duty Black Ops 3.png")
            Label1.Text = "Choose Call of Duty Black Ops 3 weapons to be played in Call of Duty 4 game"
        End If
        If ComboBox1.SelectedIndex = 1 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/KN-44.png")
            Label1.Text = "In game: AK47 (without attachments, silencer, red dot sight, acog)"
            Dim from_1 As String = "Weapons Update\KN-44\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            ' File.Delete raises no error when the destination is absent, while File.Copy without
            ' the overwrite flag fails if the destination exists, so the delete must come first.
            ' For example, choosing index 1 replaces whatever pack an earlier choice left with the
            ' KN-44 pack.
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 2 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/MX Garand.png")
            Label1.Text = "In game: M14 (without attachments, silencer, red dot sight, acog)"
            Dim from_1 As String = "Weapons Update\MX Garand\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 3 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/KRM-262.png")
            Label1.Text = "In game: W1200 (without attachment, red dot sight), M16A4 (grenade launcher)"
            Dim from_1 As String = "Weapons Update\KRM-262\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 4 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/205 Brecci.png")
            Label1.Text = "In game: M1014 without attachments"
            Dim from_1 As String = "Weapons Update\205 Brecci\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 5 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/VMP.png")
            Label1.Text = "In game: Mini-Uzi (all attachments), M16A4 (grenade launcher)"
            Dim from_1 As String = "Weapons Update\VMP\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 6 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/Vesper.png")
            Label1.Text = "In game: Skorpion (all attachments), M16A4 (grenade launcher)"
            Dim from_1 As String = "Weapons Update\Vesper\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 7 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/Weevil.png")
            Label1.Text = "In game: P90 (all attachments)"
            Dim from_1 As String = "Weapons Update\Weevil\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 8 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/Pharo.png")
            Label1.Text = "In game: Mini-Uzi (all attachments), M16A4 (grenade launcher)"
            Dim from_1 As String = "Weapons Update\Pharo\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 9 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/Haymaker 12.png")
            Label1.Text = "In game: W1200 without attachments"
            Dim from_1 As String = "Weapons Update\Haymaker 12\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 10 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/ICR-1.png")
            Label1.Text = "In game: M4 Carbine (without attachments, silencer, red dot sight, acog)"
            Dim from_1 As String = "Weapons Update\ICR-1\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox1.SelectedIndex = 11 Then
            PictureBox1.Image = System.Drawing.Image.FromFile("Images/XR 2.png")
            Label1.Text = "In game: M16A4 (without attachments, silencer, red dot sight, acog)"
            Dim from_1 As String = "Weapons Update\XR 2\zz_weapons.iwd"
            Dim to_1 As String = "zz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        ' When FromFile fails, the box still holds the old image, so this check keeps the image on
        ' screen from being disposed. Only a replaced image is released, which also frees its
        ' file.
        If PictureBox1.Image IsNot oldImage Then oldImage?.Dispose()
        If Err.Number <> 0 Then Label1.Text = Err.Description

    End Sub

    ''' <summary>
    ''' Process.Start hands the .lnk file to the shell to open. End then stops this program at once,
    ''' without raising the form's closing events.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'start the game through its Steam shortcut
        System.Diagnostics.Process.Start("Game\Steam.lnk")
        End
    End Sub


    ''' <summary>
    ''' Follows the same pattern as the first list for indices 0 to 5: indices 1 to 3 take packs
    ''' from Guns Update, and indices 4 and 5 take packs from Snipers Update.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error Resume Next
        Dim oldImage As System.Drawing.Image = PictureBox2.Image
        If ComboBox2.SelectedIndex = 0 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/Call of Duty Black Ops 3.png")
            Label2.Text = "Choose Call of Duty Black Ops 3 guns and snipers to be played in Call of Duty 4 game"
        End If
        If ComboBox2.SelectedIndex = 1 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/L-CAR 9.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"
            Dim from_1 As String = "Guns Update\L-CAR 9\zz_weapons.iwd"
            ' Every source in this handler is named zz_weapons.iwd, but the destination is
            ' zzz_weapons.iwd, so a choice here never overwrites the file written by the first
            ' list.
            Dim to_1 As String = "zzz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox2.SelectedIndex = 2 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/MR6.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"
            Dim from_1 As String = "Guns Update\MR6\zz_weapons.iwd"
            Dim to_1 As String = "zzz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox2.SelectedIndex = 3 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/RK5.png")
            Label2.Text = "In game: Desert Eagle without attachement, Desert Eagle (gold)"
            Dim from_1 As String = "Guns Update\RK5\zz_weapons.iwd"
            Dim to_1 As String = "zzz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox2.SelectedIndex = 4 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/Drakon.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"
            Dim from_1 As String = "Snipers Update\Drakon\zz_weapons.iwd"
            Dim to_1 As String = "zzz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        If ComboBox2.SelectedIndex = 5 Then
            PictureBox2.Image = System.Drawing.Image.FromFile("Images/Locus.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"
            Dim from_1 As String = "Snipers Update\Locus\zz_weapons.iwd"
            Dim to_1 As String = "zzz_weapons.iwd"
            System.IO.File.Delete(to_1)
            System.IO.File.Copy(from_1, to_1)
        End If
        ' Releases the old preview only if it was actually replaced, for the same reason as in the
        ' first handler.
        If PictureBox2.Image IsNot oldImage Then oldImage?.Dispose()
        ' Err keeps the error raised under On Error Resume Next, so a failed image load, delete or
        ' copy replaces the description with the error message.
        If Err.Number <> 0 Then Label2.Text = Err.Description

    End Sub
End Class
