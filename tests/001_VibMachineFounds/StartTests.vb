Imports VibMachineFounds

Public Class StartTests
    <Fact>
    Public Sub MainEndsAtTheRefusalWithoutAForm()
        ' No LicenceData.txt in the working folder: the local check refuses silently and Main ends.
        Dim result As Boolean = True
        ' SecurityCheck takes its flag by reference; the flag starts True, so the assertion shows
        ' that the call itself cleared it.
        SecurityCheck(result)
        Assert.False(result)
        Dim exe As String = GetType(frmMain).Assembly.Location
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vmf_start")
        IO.Directory.CreateDirectory(dir)
        ' The program runs under mono from an empty temporary folder, so it finds no licence file
        ' there either; without the shell, the exit code is the program's own.
        Using p As Process = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.WorkingDirectory = dir, .UseShellExecute = False})
            ' WaitForExit returns False if the process is still running after 60000 ms, so a
            ' program that stays open fails here.
            Assert.True(p.WaitForExit(60000))
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub TabsAndGridsCarryTheColumnsTheReportsRead()
        Using f = NewMain()
            Assert.Equal(5, CType(Member(f, "tabMain"), TabControl).TabPages.Count)
            ' heads turns a grid's field name into its column header texts, in column order.
            Dim heads = Function(g As String) CType(Member(f, g), DataGridView).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray()
            Assert.Equal({"Description", "Cl.", "Mass", "L/M", "Lx", "Ly", "Lz", "X", "Y", "Z"}, heads("gridMass"))
            Assert.Equal({"Point", "X", "Y", "Z"}, heads("gridDataPoints"))
            Assert.Equal({"Pile", "X", "Y"}, heads("gridPiles"))
        End Using
    End Sub

    <Fact>
    Public Sub GravityTypedReachesTheWeight()
        Using f = Block(NewMain())
            Type(f, "txtGravity", "10")
            ' Typing alone sets mGravity, before any button is clicked.
            Assert.Equal(10.0F, CSng(Member(f, "mGravity")))
            Click(f, "cmdMassGenProps_Click")
            ' 38.4 t x 10 = 384
            Assert.Contains("Weight = 384.000", CStr(Member(f, "lblBase").Text))
        End Using
    End Sub
End Class
