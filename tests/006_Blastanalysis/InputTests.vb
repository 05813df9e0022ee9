Imports Blast_analysis

Public Class InputTests
    ' A form as Load leaves it behind the licence check: the UK table read, its I sections and
    ' channels listed, the response table's columns set up.
    Friend Shared Function NewForm() As frmMain_117
        Dim f As New frmMain_117
        Dim err As Boolean
        ReadInputFilePermissableShapes("SECT_UK.DAT", f.dlgOpen, "I [ ", err)
        Assert.False(err)
        LoadSectionsListbox(f.lstSections)
        CallPrivate(f, "SetupgrdSDOF")
        Return f
    End Function

    <Fact>
    Public Sub LoadHistoryWithDecreasingTimesIsRefused()
        Dim f = NewForm()
        f.txtLoadT_1.Text = "0" : f.txtLoadF_1.Text = "100"
        f.txtLoadT_2.Text = "0.02" : f.txtLoadF_2.Text = "50"
        f.txtLoadT_3.Text = "0.01" : f.txtLoadF_3.Text = "0"
        Click(f, "cmdLoadingHistory_Click")
        Assert.Equal("t (2) >= t (3)", f.lblErrorLoading.Text)
        Assert.False(Member(f, "mLoadingDataApplied"))
    End Sub

    ' UB 457x191x67 (table: D 453.4, Ix 294 x 10^6 mm4, Sx 1470 cm3):
    '  Zx = 294e6 / (453.4 / 2) = 1296.9 cm3; Fy with strain rate effects 1.2 x 275 = 330 N/mm2;
    '  Mp = 1470e3 x 330 = 485.1 kNm
    <Fact>
    Public Sub SectionFromTheTableFillsTheSectionLabels()
        Dim f = NewForm()
        f.lstSections.SelectedIndex = f.lstSections.FindString("UB 457x191x67")
        f.txtFy_0.Text = "275"
        f.chkStrainEffects_0.Checked = True
        CallPrivate(f, "cmdApplySectionData_0_Click")
        Assert.Equal("Ix = 29400 cm4", f.lblSectProp_4.Text)
        Assert.Equal("Zx = 1296.9 cm3", f.lblSectProp_6.Text)
        Assert.Equal("Sx = 1470.0 cm3", f.lblSectProp_7.Text)
        Assert.Equal("Mp = 485.1 kNm", f.lblSectProp_10.Text)
    End Sub

    ' Choosing "British" reads Sect_UK.dat (009's name) from the program's folder, not a file dialog.
    <Fact>
    Public Sub BritishListsTheUkSections()
        Dim f = NewForm()
        Assert.True(IO.File.Exists("Sect_UK.dat"))
        f.lstSections.Items.Clear()
        f.cboSection.Text = "British"
        Click(f, "cboSection_SelectedIndexChanged")
        Assert.True(f.lstSections.FindString("UB 457x191x67") >= 0)
        Assert.True(f.lstSections.FindString("PFC 200x90x30") >= 0)
    End Sub

    ' Biggs, simply supported beam, uniform load and uniform mass, elastic range: KL 0.64, KM 0.50.
    <Fact>
    Public Sub LoadPatternSetsBiggsFactors()
        Dim f = NewForm()
        f.optLoad_0.Checked = True
        Assert.Equal(0.64F, Member(f, "mKlElastic"))
        Assert.Equal(0.5F, Member(f, "mKmElastic"))
        Assert.Equal("pin-pin", Member(f, "mBeamSupports"))
    End Sub
End Class
