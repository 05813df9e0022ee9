Imports System.Reflection
Imports CSA_S16_09

''' <summary>frmMain behind the licence check: section tables, shape filters, steel grades, units, files, section views.</summary>
Public Class SectionsAndFilesTests
    Friend Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' The main form as its Load leaves it after the licence check (SI units, omegas and K 1, braced,
    ''' rolled, AISC grades, the American table), then the section picked and Fy typed (none: grade A36).
    ''' </summary>
    Friend Shared Function MainForm(ByVal section As String, ByVal fy As String) As frmMain
        Dim f As frmMain = CSA_S16_09.My.MyProject.Forms.frmMain
        SetField(f, "mLoadingForm", True)
        f.optUnits_1.Checked = True
        SetField(f, "mLoadUnits", "UK")
        CallPrivate(f, "SetScreenForUnits")
        For Each n As String In {"mOmega1x", "mOmega1y", "mOmega2"}
            SetField(f, n, 1.0F)
        Next
        SetField(f, "mIsRolled", True) : SetField(f, "mIsBraced", True)
        f.optManufacture_0.Checked = True : f.optBraced.Checked = True
        f.txtInput_0.Text = "1.00" : f.txtInput_1.Text = "1.00" : f.txtInput_2.Text = "1.00"
        f.txtCol_Kx.Text = "1.00" : f.txtCol_Ky.Text = "1.00"
        Dim sy As New cSteelYield
        sy.LoadListBoxSteelCodes(f.lstSteel, False)
        f.lstSteel.SelectedIndex = -1
        f.lstSteel.SelectedIndex = 0
        ' A missing table would open a file dialog: fail instead of waiting for it.
        Assert.True(IO.File.Exists("Sect_US.dat"), "Sect_US.dat is not beside the program")
        If f.Combo_sect.Items.Count = 0 Then LoadSectionFiles(f.Combo_sect)
        SetField(f, "IsInitialising", True)
        f.Combo_sect.SelectedIndex = -1
        SetField(f, "IsInitialising", False)
        f.Combo_sect.Text = "American"
        SetField(f, "mLoadingForm", False)
        f.lstSections.SelectedIndex = -1
        f.lstSections.SelectedItem = section
        If fy <> "" Then f.txt_Fy.Text = fy
        For i As Integer = 3 To 10
            CType(Member(f, "txtInput_" & i), TextBox).Text = ""
        Next
        Return f
    End Function

    <Fact>
    Public Sub TableAndShapeFilterListOnlyThatShape()
        Dim f = MainForm("W 12x50 ", "350")
        Assert.Equal(10, f.lstSections.Items.Count)           'the ten W shapes of Sect_US.dat
        f.Combo_sect.Text = "British"                          'UB, UC, PFC, RHS, SHS
        Assert.Equal(47, f.lstSections.Items.Count)
        CallPrivate(f, "cmdShape_Click", f.cmdShape_C, EventArgs.Empty)
        Assert.Equal(4, f.lstSections.Items.Count)
        Assert.All(f.lstSections.Items.Cast(Of String), Sub(s) Assert.StartsWith("PFC", s))
        CallPrivate(f, "cmdShape_Click", f.cmdShape_RHS, EventArgs.Empty)
        Click(f, "cmdShape_reverse_Click")
        Assert.Equal(8, f.lstSections.Items.Count)
        Assert.Equal("RHS 250x150x10 ", f.lstSections.Items(0))   'the last hollow section of the file
        f.lstSections.SelectedIndex = 0
        Assert.Equal("[]", CType(Member(f, "mS"), cSectionProperties).Shape)
    End Sub

    <Fact>
    Public Sub GradeGivesFyByCodeAndUserFyOverrides()
        Dim f = MainForm("W 12x50 ", "")
        f.lstSteelGrade.SelectedItem = "A992"
        Assert.Equal("345.0 MPa", f.lbl_Fy.Text)
        f.lstSteel.SelectedIndex = 1                            'EN 10025: S355, tf 16.3 mm > 16 -> 345
        f.lstSteelGrade.SelectedItem = "S355"
        Assert.Equal("345.0 MPa", f.lbl_Fy.Text)
        f.txt_Fy.Text = "300"
        Assert.Equal("n.a.", f.lblGrade.Text)
        Assert.Equal("300.0 MPa", f.lbl_Fy.Text)
    End Sub

    <Fact>
    Public Sub UsUnitsStoreFeetAsInchesAndKipFeetAsKipInches()
        Dim f = MainForm("W 12x50 ", "")
        f.optUnits_0.Checked = True
        Assert.Equal("Lengths  (feet)", f.lblGeneral_7.Text)
        f.txt_Fy.Text = "50"
        f.txtInput_3.Text = "10" : f.txtInput_7.Text = "7" : f.txtInput_8.Text = "50"
        Assert.Equal(120.0, CDbl(Member(f, "mLb")))
        Assert.Equal(7.0, CDbl(Member(f, "mCf")))
        Assert.Equal(600.0, CDbl(Member(f, "mMfx")))
        ' laterally supported: phi Z Fy = 0.9 x 71.89 in3 (1178e3 mm3) x 50 ksi = 3235 kip-in = 269.57 kip-ft
        f.txtInput_3.Text = ""
        Assert.Equal("269.57", f.lbl_Mx_dat.Text)
        Assert.Equal("kip-ft", f.lblGeneral_29.Text)
        f.optUnits_1.Checked = True
        f.txtInput_3.Text = "3048"
        Assert.Equal(3048.0, CDbl(Member(f, "mLb")))
    End Sub

    <Fact>
    Public Sub SavedCaseReopensWithTheSameSectionInputsAndResults()
        Dim file As String = IO.Path.GetTempFileName()
        Dim f = MainForm("W 12x50 ", "350")
        f.optUnits_0.Checked = True                              'a US case: ksi, feet, kip, kip-ft
        f.txt_Fy.Text = "50"
        f.txtInput_3.Text = "12" : f.txtInput_4.Text = "13" : f.txtInput_5.Text = "13" : f.txtInput_7.Text = "180" : f.txtInput_8.Text = "60"
        Dim ratio As String = f.lblCodeCheck_9.Text, mr As String = f.lbl_Mx_dat.Text, fy As String = f.lbl_Fy.Text
        CallPrivate(f, "SaveData", file)
        f = MainForm("W 14x90 ", "")
        f.GetType().GetProperty("m_MruList", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, New cMruList("CSA_S16_09_Tests", "frmMainMRU", f.mnuFileM, 5), Nothing)
        CallPrivate(f, "RestoreData", file)
        Assert.Equal("W 12x50", CType(Member(f, "mS"), cSectionProperties).UserDescription)
        Assert.Equal("180", f.txtInput_7.Text)
        Assert.Equal("12", f.txtInput_3.Text)
        Assert.Equal("60", f.txtInput_8.Text)
        Assert.Equal(fy, f.lbl_Fy.Text)
        Assert.Equal(mr, f.lbl_Mx_dat.Text)
        Assert.Equal(ratio, f.lblCodeCheck_9.Text)
        Assert.Contains(f.mnuFileM.DropDownItems.Cast(Of ToolStripItem), Function(m) CStr(m.Tag) = file)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub UserSectionAndSectionViewShowTheSection()
        Dim f = MainForm("W 12x50 ", "350")
        Using u As New frmUserSection
            CallPrivate(u, "frmUserSection_Load", u, EventArgs.Empty)
            u.CallingObject = f
            u.txtIn_1.Text = "400" : u.txtIn_2.Text = "200" : u.txtIn_3.Text = "16" : u.txtIn_4.Text = "10"
            u.cboPreviousSections.Text = "Plated 400x200"
            Click(u, "cmdFinished_1_Click")
        End Using
        Assert.Equal("Plated 400x200", f.lblsection.Text)
        ' a welded-looking plated I: flange b/t = 100/16 = 6.25, class 1
        Assert.Equal("Flexure (Table 2): Class 1", f.lblMemberStresses_1.Text)
        Click(f, "cmdViewSection_Click")
        Dim plot As Form = Application.OpenForms.OfType(Of frmPlotSection).Last()
        Assert.Equal("Plated 400x200", plot.Text)
        plot.Close()
    End Sub

    ' Two sections saved on the user-section screen, a box "Box" with web stiffeners at 1500 and a
    ' channel "Rail" without: picking "Box" and then "Rail" from the list hands back "Rail" unstiffened.
    <Fact>
    Public Sub SavedUserSectionComesBackWithItsOwnNameAndSpacing()
        Dim f = MainForm("W 12x50 ", "350")
        Using u As New frmUserSection
            CallPrivate(u, "frmUserSection_Load", u, EventArgs.Empty)
            u.CallingObject = f
            u.optShape_RHS.Checked = True
            u.txtIn_1.Text = "400" : u.txtIn_2.Text = "200" : u.txtIn_3.Text = "16" : u.txtIn_4.Text = "10" : u.txtIn_12.Text = "1500"
            u.cboPreviousSections.Text = "Box"
            Click(u, "cmdFinished_1_Click")
            u.optShape_C.Checked = True
            u.txtIn_1.Text = "300" : u.txtIn_2.Text = "100" : u.txtIn_3.Text = "16" : u.txtIn_4.Text = "9"
            u.cboPreviousSections.Text = "Rail"
            Click(u, "cmdFinished_1_Click")
            u.cboPreviousSections.SelectedIndex = 0
            u.cboPreviousSections.SelectedIndex = 1
            Click(u, "cmdFinished_1_Click")
        End Using
        Assert.Equal("Rail", f.SectionObject.UserDescription)
        Assert.Equal(0.0, f.SectionObject.WebStiffenerCentres)
    End Sub

    ' A user table whose channel line gives the shear-centre offset ysc = 55 mm (d 300, b 100, tw 9,
    ' tf 16.5, Iy 5.68e6 mm4): the centroid lies ybar = (2 x 1650 x 50 + 2403 x 4.5) / 5703 = 30.83 mm
    ' from the web back, so Zminor = Iy / (100 - 30.83) = 82.11e3 mm3 (not Iy / 55 = 103.3e3).
    <Fact>
    Public Sub ChannelMinorModulusIsTakenAtTheFlangeTipFromTheCentroid()
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "PFC 300x100x46     300   100    9 16.5   15   82.3   5.68   641         368   5860            55" & vbCrLf)
        Dim err As Boolean
        Read_Input_File(file, Nothing, err)
        IO.File.Delete(file)
        Assert.False(err)
        Assert.Equal(82.11, SectionByID("PFC 300x100x46").Zminor / 1000.0, 2)
    End Sub
End Class
