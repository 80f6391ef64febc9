''' <summary>
''' Swaps weapon packs in the working folder before a game is started. On load, each combo box is
''' filled from a text file and any running iw3mp process is asked to close. Picking an entry in
''' ComboBox1 or ComboBox2 shows a picture and a description, then replaces a fixed .iwd file with
''' the pack for that index. The order of lines in each list file must match the index branches in
''' its handler. Button1 opens a shortcut and ends the program.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The lines of each file become the entries, so index 0 is the first line. Paths are
        ' relative, so they resolve against the current working directory rather than the folder
        ' of the executable.
        ComboBox1.DataSource = IO.File.ReadAllLines("Load\Weapons_mp.txt")
        ComboBox2.DataSource = IO.File.ReadAllLines("Load\Guns_and_ Snipers_mp.txt")
        ' Only windows of processes named iw3mp are asked to close. CloseMainWindow sends a close
        ' request and does not kill the process, so a process with no main window or one that
        ' ignores the request keeps running.
        Dim allProcesses() As Process = Process.GetProcessesByName("iw3mp")
        For i = 0 To allProcesses.Count - 1
            allProcesses(i).CloseMainWindow()
        Next
    End Sub

    ''' <summary>
    ''' Every branch writes the same target, zz_weapons.iwd, so only the latest choice stays
    ''' installed. An index above 11 matches no branch: the picture stays cleared, the label keeps
    ''' its old text and no file is copied.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' With On Error Resume Next, a missing picture, a failed delete or a failed copy only
        ' skips that statement and the handler carries on. The label then tells the error at the
        ' end, so it does not describe a pack that was not copied.
        On Error Resume Next
        ' These are declared once for the whole handler because each branch only assigns them.
        Dim sourceFile2 As String
        Dim destinationFile2 As String
        ' The picture shown before is released, so its file is not held open.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = Nothing
        ' Index 0 is the intro entry. It shows a picture and text and leaves any installed pack in
        ' place.
        If ComboBox1.SelectedIndex = 0 Then
            PictureBox1.Image = Image.FromFile("Images/Call of Duty Ghosts.png")
            Label1.Text = "Choose Call of Duty Ghosts weapons to be played in Call of Duty 4 game"
        End If

        If ComboBox1.SelectedIndex = 1 Then
            PictureBox1.Image = Image.FromFile("Images/CBJ-MS.png")
            Label1.Text = "In game: MP5 (all attachments) and AK-74u, Red Dot Sight"

            sourceFile2 = "Weapons Update\CBJ-MS\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            ' The old file is deleted first because File.Copy without an overwrite flag fails when
            ' the target exists. File.Delete does nothing when the file is absent, so the first
            ' install also works.
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 2 Then
            PictureBox1.Image = Image.FromFile("Images/M27-IAR.png")
            Label1.Text = "In game: M4 Carbine (without attachements, silencer, red dot sight, acog), MP5 without attachements"

            sourceFile2 = "Weapons Update\M27-IAR\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 3 Then
            PictureBox1.Image = Image.FromFile("Images/AK-12.png")
            Label1.Text = "In game: AK47 (all attachments)"

            sourceFile2 = "Weapons Update\AK-12\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 4 Then
            PictureBox1.Image = Image.FromFile("Images/CZ-805 BRen.png")
            Label1.Text = "In game: M4 Carbine (without attachements, silencer, red dot sight, acog), MP5 without attachements"

            sourceFile2 = "Weapons Update\CZ-805 BRen\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 5 Then
            PictureBox1.Image = Image.FromFile("Images/Remington R5.png")
            Label1.Text = "In game: M4 (without attachements, silencer, red dot sight, acog), MP5 without attachements"

            sourceFile2 = "Weapons Update\Remington R5\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 6 Then
            PictureBox1.Image = Image.FromFile("Images/SC-2010.png")
            Label1.Text = "In game: M4 (without attachements, silencer, red dot sight, acog), mp5 without attachements, MP5 (red dot sight)"

            sourceFile2 = "Weapons Update\SC-2010\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 7 Then
            PictureBox1.Image = Image.FromFile("Images/MSBS.png")
            Label1.Text = "In game: M16A4 (all attachments)"

            sourceFile2 = "Weapons Update\MSBS\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 8 Then
            PictureBox1.Image = Image.FromFile("Images/Honey Badger.png")
            Label1.Text = "In game: M4 (without attachements, silencer, red dot sight, acog)"

            sourceFile2 = "Weapons Update\Honey Badger\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 9 Then
            PictureBox1.Image = Image.FromFile("Images/Maverick.png")
            Label1.Text = "In game: M4 (without attachements, silencer, red dot sight, acog), mp5 without attachements, MP5 without attachements"

            sourceFile2 = "Weapons Update\Maverick\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 10 Then
            PictureBox1.Image = Image.FromFile("Images/Vepr.png")
            Label1.Text = "In game: MP5 (all attachments)"

            sourceFile2 = "Weapons Update\Vepr\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If

        If ComboBox1.SelectedIndex = 11 Then
            PictureBox1.Image = Image.FromFile("Images/MTAR-X.png")
            Label1.Text = "In game: AK-74u (all attachements), MP5 without attachements"

            sourceFile2 = "Weapons Update\MTAR-X\zz_weapons.iwd"
            destinationFile2 = "zz_weapons.iwd"
            IO.File.Delete(destinationFile2)
            IO.File.Copy(sourceFile2, destinationFile2)
        End If
        ' Err keeps the last error until it is cleared. For example, if the picture for index 3 is
        ' missing but the copy succeeds, the label shows that picture error instead of the
        ' description.
        If Err.Number <> 0 Then Label1.Text = Err.Description
        
    End Sub

    ''' <summary>
    ''' The shortcut is opened through the shell. End then stops the program at once, with no
    ''' further events.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("Game\Steam.lnk")
        End
    End Sub

    ''' <summary>
    ''' ComboBox2 writes zzz_weapons.iwd, a name apart from ComboBox1's zz_weapons.iwd, so a handgun
    ''' or sniper pack and a weapon pack can both be installed. This handler has no On Error Resume
    ''' Next, so a missing picture or a failed copy raises an exception out of the handler. Any
    ''' later steps in that branch are then skipped.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The earlier picture is released here for the same reason as in ComboBox1's handler.
        If PictureBox2.Image IsNot Nothing Then PictureBox2.Image.Dispose()
        PictureBox2.Image = Nothing
        ' As in ComboBox1's handler, index 0 only shows the intro picture and text, and an index
        ' above 4 copies nothing.
        If ComboBox2.SelectedIndex = 0 Then
            PictureBox2.Image = Image.FromFile("Images/Call of Duty Ghosts.png")
            Label2.Text = "Choose Call of Duty Ghosts guns and sniper to be played in Call of Duty 4 game"
        End If

        If ComboBox2.SelectedIndex = 1 Then
            PictureBox2.Image = Image.FromFile("Images/M9A1.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"

            ' Each branch declares its own sourceFile3 and destinationFile3. Block scope keeps
            ' them separate, so the repeated names do not clash.
            Dim sourceFile3 As String = "Guns Update\M9A1\zz_weapons.iwd"
            Dim destinationFile3 As String = "zzz_weapons.iwd"
            IO.File.Delete(destinationFile3)
            IO.File.Copy(sourceFile3, destinationFile3)
        End If

        If ComboBox2.SelectedIndex = 2 Then
            PictureBox2.Image = Image.FromFile("Images/P226.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer)"

            Dim sourceFile3 As String = "Guns Update\P226\zz_weapons.iwd"
            Dim destinationFile3 As String = "zzz_weapons.iwd"
            IO.File.Delete(destinationFile3)
            IO.File.Copy(sourceFile3, destinationFile3)
        End If

        If ComboBox2.SelectedIndex = 3 Then
            PictureBox2.Image = Image.FromFile("Images/L115A3.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer), Desert Eagle without attachement, Desert Eagle (gold)"

            ' Indexes 3 and 4 read from the Snipers Update folder, while 1 and 2 read from Guns
            ' Update. All four branches write to the same target file.
            Dim sourceFile3 As String = "Snipers Update\L115A3\zz_weapons.iwd"
            Dim destinationFile3 As String = "zzz_weapons.iwd"
            IO.File.Delete(destinationFile3)
            IO.File.Copy(sourceFile3, destinationFile3)
        End If

        If ComboBox2.SelectedIndex = 4 Then
            PictureBox2.Image = Image.FromFile("Images/USR.png")
            Label2.Text = "In game: USP.45 (without attachement, silencer), Desert Eagle without attachement, Desert Eagle (gold)"

            Dim sourceFile3 As String = "Snipers Update\USR\zz_weapons.iwd"
            Dim destinationFile3 As String = "zzz_weapons.iwd"
            ' As in ComboBox1's handler, the target is deleted before copying so File.Copy does
            ' not fail on an existing file.
            IO.File.Delete(destinationFile3)
            IO.File.Copy(sourceFile3, destinationFile3)
        End If
        
    End Sub
End Class
