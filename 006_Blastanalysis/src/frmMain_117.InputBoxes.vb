' Wires the SDOF-tab input boxes of the main form to shared behaviour and keeps the forcing inputs
' in step with what is typed. Each section, cover-plate and code-check text box hands its focus
' and key-press events to General1, so how those boxes react to focus and to Tab is decided there,
' not here. The two forcing option buttons show or hide pnlForce and set mIsUsingForcing. Text
' typed in the forcing boxes is turned into numbers held in mForcingF and mForcingT. A change to
' txtForceT or to either txtUserSDOF box calls DisplaySDOFperiod.
Imports SecureOnCloudClient.Utilities.Log
Imports UserData_NET
Imports Blast_analysis.modEssential


Partial Public Class frmMain_117
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' if the user is using Usage in SDOF ; False = Use Blast
    ''' </summary>
    ''' <remarks></remarks>
    Dim mForcingF#
    ''' <summary>
    ''' Double holding Val of txtForceT.Text; unlike mForcingF, each change to it is followed by a
    ''' DisplaySDOFperiod call.
    ''' </summary>
    Dim mForcingT#

    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below attach; the handlers fire only once a
    ''' TextBox is assigned to the field, and assigning a different TextBox moves them to that
    ''' control.
    ''' </summary>
    Public WithEvents txtSection_4 As System.Windows.Forms.TextBox
    Public WithEvents txtSection_3 As System.Windows.Forms.TextBox
    Public WithEvents txtSection_2 As System.Windows.Forms.TextBox
    Public WithEvents txtSection_1 As System.Windows.Forms.TextBox
    Public WithEvents txtSection_0 As System.Windows.Forms.TextBox
    Public WithEvents txtcoverPlate_0 As System.Windows.Forms.TextBox
    Public WithEvents txtcoverPlate_1 As System.Windows.Forms.TextBox


#Region "SDOF tab ... sandwich structure construction"

    ''' <summary>
    ''' Runs when focus leaves the box and passes the box itself to General1.Lost_focus_txt, so
    ''' whatever that method does acts on this control.
    ''' </summary>
    Private Sub txtSection_0_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_0.Leave
        General1.Lost_focus_txt(txtSection_0)
    End Sub
    ''' <summary>
    ''' Only the event args are passed, so KeyPress_TAB can act on this keystroke through e but is
    ''' given no reference to the control.
    ''' </summary>
    Private Sub txtSection_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSection_0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' Enter and Leave form a pair per box: Got_focus_txt on entry and Lost_focus_txt on exit,
    ''' always with the same control as argument.
    ''' </summary>
    Private Sub txtSection_1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_1.Enter
        General1.Got_focus_txt(txtSection_1)
    End Sub
    Private Sub txtSection_1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_1.Leave
        General1.Lost_focus_txt(txtSection_1)
    End Sub
    Private Sub txtSection_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSection_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtSection_2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_2.Enter
        General1.Got_focus_txt(txtSection_2)
    End Sub
    Private Sub txtSection_2_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_2.Leave
        General1.Lost_focus_txt(txtSection_2)
    End Sub
    Private Sub txtSection_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSection_2.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtSection_3_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_3.Enter
        General1.Got_focus_txt(txtSection_3)
    End Sub
    Private Sub txtSection_3_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_3.Leave
        General1.Lost_focus_txt(txtSection_3)
    End Sub
    Private Sub txtSection_3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSection_3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtSection_4_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_4.Enter
        General1.Got_focus_txt(txtSection_4)
    End Sub
    Private Sub txtSection_4_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSection_4.Leave
        General1.Lost_focus_txt(txtSection_4)
    End Sub
    Private Sub txtSection_4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtSection_4.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' The Enter and Leave handlers here have no parameters; VB relaxed delegate conversion allows
    ''' a Handles method to drop sender and e, which is why the box is named directly rather than
    ''' read from sender.
    ''' </summary>
    Private Sub txtcoverPlate_0_Enter() Handles txtcoverPlate_0.Enter
        General1.Got_focus_txt(txtcoverPlate_0)
    End Sub
    Private Sub txtcoverPlate_0_Leave() Handles txtcoverPlate_0.Leave
        General1.Lost_focus_txt(txtcoverPlate_0)
    End Sub
    Private Sub txtcoverPlate_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtcoverPlate_0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtcoverPlate_1_Enter() Handles txtcoverPlate_1.Enter
        General1.Got_focus_txt(txtcoverPlate_1)
    End Sub
    Private Sub txtcoverPlate_1_Leave() Handles txtcoverPlate_1.Leave
        General1.Lost_focus_txt(txtcoverPlate_1)
    End Sub
    Private Sub txtcoverPlate_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtcoverPlate_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' The code-check boxes 0 to 12 repeat the same Enter, Leave and KeyPress triple. Each handler
    ''' names its own box in both the Handles clause and the argument, so a copied block must have
    ''' both changed or it will act on the wrong control.
    ''' </summary>
    Private Sub txtCodeCheckIn_0_Enter() Handles txtCodeCheckIn_0.Enter
        General1.Got_focus_txt(txtCodeCheckIn_0)
    End Sub
    Private Sub txtCodeCheckIn_0_Leave() Handles txtCodeCheckIn_0.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_0)
    End Sub
    Private Sub txtCodeCheckIn_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_0.KeyPress
        General1.KeyPress_TAB(e)
    End Sub


    Private Sub txtCodeCheckIn_1_Enter() Handles txtCodeCheckIn_1.Enter
        General1.Got_focus_txt(txtCodeCheckIn_1)
    End Sub
    Private Sub txtCodeCheckIn_1_Leave() Handles txtCodeCheckIn_1.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_1)
    End Sub
    Private Sub txtCodeCheckIn_1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_2_Enter() Handles txtCodeCheckIn_2.Enter
        General1.Got_focus_txt(txtCodeCheckIn_2)
    End Sub
    Private Sub txtCodeCheckIn_2_Leave() Handles txtCodeCheckIn_2.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_2)
    End Sub
    Private Sub txtCodeCheckIn_2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_2.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_3_Enter() Handles txtCodeCheckIn_3.Enter
        General1.Got_focus_txt(txtCodeCheckIn_3)
    End Sub
    Private Sub txtCodeCheckIn_3_Leave() Handles txtCodeCheckIn_3.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_3)
    End Sub
    Private Sub txtCodeCheckIn_3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_4_Enter() Handles txtCodeCheckIn_4.Enter
        General1.Got_focus_txt(txtCodeCheckIn_4)
    End Sub
    Private Sub txtCodeCheckIn_4_Leave() Handles txtCodeCheckIn_4.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_4)
    End Sub
    Private Sub txtCodeCheckIn_4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_4.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_5_Enter() Handles txtCodeCheckIn_5.Enter
        General1.Got_focus_txt(txtCodeCheckIn_5)
    End Sub
    Private Sub txtCodeCheckIn_5_Leave() Handles txtCodeCheckIn_5.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_5)
    End Sub
    Private Sub txtCodeCheckIn_5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_5.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_6_Enter() Handles txtCodeCheckIn_6.Enter
        General1.Got_focus_txt(txtCodeCheckIn_6)
    End Sub
    Private Sub txtCodeCheckIn_6_Leave() Handles txtCodeCheckIn_6.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_6)
    End Sub
    Private Sub txtCodeCheckIn_6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_6.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_7_Enter() Handles txtCodeCheckIn_7.Enter
        General1.Got_focus_txt(txtCodeCheckIn_7)
    End Sub
    Private Sub txtCodeCheckIn_7_Leave() Handles txtCodeCheckIn_7.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_7)
    End Sub
    Private Sub txtCodeCheckIn_7_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_7.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_8_Enter() Handles txtCodeCheckIn_8.Enter
        General1.Got_focus_txt(txtCodeCheckIn_8)
    End Sub
    Private Sub txtCodeCheckIn_8_Leave() Handles txtCodeCheckIn_8.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_8)
    End Sub
    Private Sub txtCodeCheckIn_8_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_8.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_9_Enter() Handles txtCodeCheckIn_9.Enter
        General1.Got_focus_txt(txtCodeCheckIn_9)
    End Sub
    Private Sub txtCodeCheckIn_9_Leave() Handles txtCodeCheckIn_9.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_9)
    End Sub
    Private Sub txtCodeCheckIn_9_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_9.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    ''' <summary>
    ''' The Handles clause, not the name, ties it to txtCodeCheckIn_10.
    ''' </summary>
    Private Sub txtCodeCheckIn_10_Enter() Handles txtCodeCheckIn_10.Enter
        General1.Got_focus_txt(txtCodeCheckIn_10)
    End Sub
    Private Sub txtCodeCheckIn_10_Leave() Handles txtCodeCheckIn_10.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_10)
    End Sub
    Private Sub txtCodeCheckIn_10_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_10.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtCodeCheckIn_11_Enter() Handles txtCodeCheckIn_11.Enter
        General1.Got_focus_txt(txtCodeCheckIn_11)
    End Sub
    Private Sub txtCodeCheckIn_11_Leave() Handles txtCodeCheckIn_11.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_11)
    End Sub
    Private Sub txtCodeCheckIn_11_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_11.KeyPress
        General1.KeyPress_TAB(e)
    End Sub

    Private Sub txtCodeCheckIn_12_Enter() Handles txtCodeCheckIn_12.Enter
        General1.Got_focus_txt(txtCodeCheckIn_12)
    End Sub
    Private Sub txtCodeCheckIn_12_Leave() Handles txtCodeCheckIn_12.Leave
        General1.Lost_focus_txt(txtCodeCheckIn_12)
    End Sub
    Private Sub txtCodeCheckIn_12_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtCodeCheckIn_12.KeyPress
        General1.KeyPress_TAB(e)
    End Sub


    ''' <summary>
    ''' CheckedChanged fires on the button that becomes unchecked as well as the one that becomes
    ''' checked. Visibility is set on every firing, while the flag is written only when this button
    ''' is the checked one.
    ''' </summary>
    Private Sub optF_Useblast_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optF_Useblast.CheckedChanged
        pnlForce.Visible = False
        ' Selecting blast leaves mIsUsingForcing False; the flag is left alone when this button is
        ' being unchecked.
        If optF_Useblast.Checked Then mIsUsingForcing = False
    End Sub

    Private Sub optF_Useforce_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optF_Useforce.CheckedChanged
        ' Shows the force panel on every firing of this event, whether the button was checked or
        ' unchecked.
        pnlForce.Visible = True
        ' Selecting force sets mIsUsingForcing True, the counterpart of the assignment in
        ' optF_Useblast_CheckedChanged.
        If optF_Useforce.Checked Then mIsUsingForcing = True
    End Sub


    Private Sub txtForceF_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtForceF.TextChanged
        ' Val reads the leading number and stops at the first character it cannot use, ignoring
        ' spaces and taking a period as the decimal point. For example, "12.5 kN" gives 12.5, "1
        ' 2" gives 12, "1,5" gives 1 and "" gives 0. No error is raised, so bad input quietly
        ' becomes a smaller number or zero.
        mForcingF = Val(txtForceF.Text)
    End Sub

    Private Sub txtForceT_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtForceT.TextChanged
        ' Same Val parsing as mForcingF; for example, "0.05s" stores 0.05.
        mForcingT = Val(txtForceT.Text)
        ' Called after the store, so the refresh runs with mForcingT already holding the new
        ' value. txtForceF has no such call, so a change there is not followed by a refresh from
        ' this code.
        DisplaySDOFperiod()
    End Sub


    'training purpose...not use.
    Private Sub txtUserSDOF_0_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtUserSDOF_0.TextChanged
        ' TextChanged fires on every edit, including Text assignments made by code, so the period
        ' display is refreshed once per keystroke or assignment.
        DisplaySDOFperiod()
    End Sub

    Private Sub txtUserSDOF_1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtUserSDOF_1.TextChanged
        ' Same trigger as txtUserSDOF_0: any change to this box also calls DisplaySDOFperiod.
        DisplaySDOFperiod()
    End Sub

#End Region

End Class
