'One test a job of Form1, each in a working folder of its own that holds the program's shipped data.
Public Class Form1Tests

    Private Shared Function WorkingFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each shipped In {"Load", "Images", "Weapons Update", "Guns Update", "Snipers Update"}
            FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, shipped), Path.Combine(folder, shipped))
        Next
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Reads the pack as {pack}/zz_weapons.iwd whatever the name of the copy, so it also checks
    ''' copies made as zzz_weapons.iwd.
    ''' </summary>
    Private Shared Sub AssertHolds(copy As String, pack As String)
        Assert.Equal(File.ReadAllText(pack & "/zz_weapons.iwd"), File.ReadAllText(copy))
    End Sub

    <Fact>
    Public Sub StartFillsTheListsShowsTheIntroAndClosesTheGame()
        ' A copy of sleep named iw3mp, run for 60 seconds, gives the form a running game process
        ' to find.
        Dim game = Path.Combine(WorkingFolder(), "iw3mp")
        File.Copy("/bin/sleep", game)
        Dim running = Process.Start(game, "60")
        Using form As New Form1
            form.Show()
            Assert.Equal(File.ReadAllLines("Load/Weapons_mp.txt"), form.ComboBox1.Items.Cast(Of String)())
            Assert.Equal(File.ReadAllLines("Load/Guns_and_ Snipers_mp.txt"), form.ComboBox2.Items.Cast(Of String)())
            Assert.StartsWith("Choose Call of Duty Ghosts weapons", form.Label1.Text)
            Assert.StartsWith("Choose Call of Duty Ghosts guns", form.Label2.Text)
            Assert.NotNull(form.PictureBox1.Image)
            Assert.NotNull(form.PictureBox2.Image)
            ' Merely opening the form must copy no pack into the working folder.
            Assert.False(File.Exists("zz_weapons.iwd") OrElse File.Exists("zzz_weapons.iwd"))
        End Using
        ' Sleep alone would run for 60 seconds, so this passes only if showing or closing the form
        ' ended the iw3mp process.
        Assert.True(running.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub WeaponPackIsCopiedReplacedAndKeptByTheIntro()
        WorkingFolder()
        Using form As New Form1
            form.Show()
            ' Clearing the image first proves that the selection itself loads a new one.
            form.PictureBox1.Image = Nothing
            form.ComboBox1.SelectedIndex = 1
            Assert.NotNull(form.PictureBox1.Image)
            Assert.StartsWith("In game: MP5 (all attachments) and AK-74u", form.Label1.Text)
            AssertHolds("zz_weapons.iwd", "Weapons Update/CBJ-MS")
            Dim shown = form.PictureBox1.Image
            form.ComboBox1.SelectedIndex = 11
            AssertHolds("zz_weapons.iwd", "Weapons Update/MTAR-X")
            ' A disposed GDI+ image throws ArgumentException on Width, so this shows the form
            ' disposed the picture it replaced.
            Assert.Throws(Of ArgumentException)(Function() shown.Width)
            form.PictureBox1.Image = Nothing
            ' Index 0 brings back the intro text and image but leaves the last copied pack in
            ' place.
            form.ComboBox1.SelectedIndex = 0
            Assert.NotNull(form.PictureBox1.Image)
            Assert.StartsWith("Choose", form.Label1.Text)
            AssertHolds("zz_weapons.iwd", "Weapons Update/MTAR-X")
        End Using
    End Sub

    <Fact>
    Public Sub PistolOrSniperPackIsCopiedBesideTheWeaponPack()
        WorkingFolder()
        Using form As New Form1
            form.Show()
            form.ComboBox1.SelectedIndex = 3
            form.PictureBox2.Image = Nothing
            form.ComboBox2.SelectedIndex = 2
            Assert.NotNull(form.PictureBox2.Image)
            Assert.Equal("In game: USP.45 (without attachement, silencer)", form.Label2.Text)
            AssertHolds("zzz_weapons.iwd", "Guns Update/P226")
            Dim shown = form.PictureBox2.Image
            ' Index 2 of the second list takes its pack from Guns Update and index 3 from Snipers
            ' Update, and both are copied to zzz_weapons.iwd.
            form.ComboBox2.SelectedIndex = 3
            Assert.Throws(Of ArgumentException)(Function() shown.Width)
            AssertHolds("zzz_weapons.iwd", "Snipers Update/L115A3")
            AssertHolds("zz_weapons.iwd", "Weapons Update/AK-12")
        End Using
    End Sub

    <Fact>
    Public Sub LaunchOpensTheShortcutAndEnds()
        Dim folder = WorkingFolder()
        Directory.CreateDirectory("Game")
        File.WriteAllText("Game/Steam.lnk", "#!/bin/sh" & vbLf & "touch launched" & vbLf)
        Process.Start("chmod", "+x Game/Steam.lnk").WaitForExit()
        Dim program = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.WorkingDirectory = folder, .UseShellExecute = False})
        ' Waits for the form's window to appear, then presses Tab and space in it to click the
        ' launch control.
        Dim press = Process.Start("xdotool", "search --sync --name ""Call of Duty 4 Multiplayer"" key --window %1 Tab space")
        Assert.True(press.WaitForExit(60000))
        ' The program must end by itself after the launch; no test code closes it.
        Assert.True(program.WaitForExit(20000))
        Assert.True(File.Exists("launched"))
    End Sub

    <Fact>
    Public Sub MissingPackIsToldByTheFirstListAndThrowsInTheSecond()
        WorkingFolder()
        File.Delete("Weapons Update/CBJ-MS/zz_weapons.iwd")
        File.Delete("Guns Update/M9A1/zz_weapons.iwd")
        Using form As New Form1
            form.Show()
            form.ComboBox1.SelectedIndex = 1
            Assert.Contains("CBJ-MS", form.Label1.Text)
            ' The first list reports the missing pack in its label and copies nothing.
            Assert.False(File.Exists("zz_weapons.iwd"))
            Assert.Throws(Of FileNotFoundException)(Sub() form.ComboBox2.SelectedIndex = 1)
        End Using
    End Sub
End Class
