''' <summary>
''' Dialog that collects the header and footnote text for a calculation printout. Print or Cancel
''' ends ShowDialog and keeps the instance, so the caller reads the results through the read-only
''' properties.
''' </summary>
Public Class frmCalcSheetData

    ''' <summary>
    ''' Backing fields for the read-only properties. The TextChanged and SelectedIndexChanged
    ''' handlers keep them in step with the controls as the user types, and Load fills them from the
    ''' saved settings first.
    ''' </summary>
    Private mCompany, mProject, mSubject, mTitle, mJobNo, mCalcBy As String
    Private mFootnote1, mFootnote2, mFootnote3 As String
    ''' <summary>
    ''' Set to True by Cancel and to False by Print, so once ShowDialog returns the caller can tell
    ''' which button closed the dialog.
    ''' </summary>
    Private mPrintCancelled As Boolean

    ''' <summary>
    ''' Recent-entry lists for projects and subjects, used in slots 1 to 5 with the newest entry in
    ''' slot 1. GetProjects and GetSubjects fill them on Load, and cmd_print_Click updates and saves
    ''' them.
    ''' </summary>
    Private mSubjects(5), mProjects(5) As String

    Public ReadOnly Property Company() As String
        Get
            Company = mCompany
        End Get
    End Property

    Public ReadOnly Property Project() As String
        Get
            Project = mProject
        End Get
    End Property

    Public ReadOnly Property Subject() As String
        Get
            Subject = mSubject
        End Get
    End Property
    Public ReadOnly Property title() As String
        Get
            title = mTitle
        End Get
    End Property
    Public ReadOnly Property JobNumber() As String
        Get
            JobNumber = mJobNo
        End Get
    End Property
    Public ReadOnly Property Calcby() As String
        Get
            Calcby = mCalcBy
        End Get
    End Property
    Public ReadOnly Property FootNote1() As String
        Get
            FootNote1 = mFootnote1
        End Get
    End Property
    Public ReadOnly Property FootNote2() As String
        Get
            FootNote2 = mFootnote2
        End Get
    End Property
    Public ReadOnly Property FootNote3() As String
        Get
            FootNote3 = mFootnote3
        End Get
    End Property
    Public ReadOnly Property PrintCancelled() As Boolean
        Get
            PrintCancelled = mPrintCancelled
        End Get
    End Property

    ''' <summary>
    ''' Caps the project text at 48 characters. A longer entry beeps, is cut to its first 48
    ''' characters and is written back into the combo box. That write raises TextChanged once more,
    ''' this time with text that passes the check. For example, pasting 50 characters keeps the
    ''' first 48.
    ''' </summary>
    Private Sub cboProject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProject.TextChanged
        mProject = cboProject.Text
        If Len(mProject) > 48 Then
            Beep()
            mProject = Strings.Left(mProject, 48)
            cboProject.Text = mProject
        End If
    End Sub

    ''' <summary>
    ''' Picking an item from the dropdown copies it into mProject.
    ''' </summary>
    Private Sub cboProject_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProject.SelectedIndexChanged
        mProject = cboProject.Text
    End Sub

    ''' <summary>
    ''' Shows the focused combo box in light yellow, and Leave sets it back to white.
    ''' </summary>
    Private Sub cboProject_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProject.Enter
        cboProject.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
    End Sub

    Private Sub cboProject_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProject.Leave
        cboProject.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Works like the project handler but with a 38-character cap. Writing back the shortened text
    ''' runs this handler once more with text that passes.
    ''' </summary>
    Private Sub cboSubject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSubject.TextChanged
        mSubject = cboSubject.Text
        If Len(mSubject) > 38 Then
            Beep()
            mSubject = Strings.Left(mSubject, 38)
            cboSubject.Text = mSubject
        End If
    End Sub

    Private Sub cboSubject_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSubject.SelectedIndexChanged
        mSubject = cboSubject.Text
    End Sub

    Private Sub cboSubject_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSubject.Enter
        cboSubject.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
    End Sub

    Private Sub cboSubject_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSubject.Leave
        cboSubject.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Marks the printout as cancelled without writing any settings, so the stored defaults and
    ''' recent lists stay as they were.
    ''' </summary>
    Private Sub Cmd_cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_cancel.Click
        mPrintCancelled = True
        ' Setting DialogResult ends ShowDialog and keeps the instance, so the entered values stay
        ' readable after the dialog returns.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Empties every input. Each assignment raises that control's TextChanged handler, which also
    ''' empties the matching field.
    ''' </summary>
    Private Sub cmd_clear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_clear.Click
        txtin_1.Text = ""
        txtin_3.Text = ""
        txtin_4.Text = ""
        txtFootNote_1.Text = ""
        txtFootNote_2.Text = ""
        txtFootNote_3.Text = ""
        cboProject.Text = ""
        cboSubject.Text = ""
    End Sub

    ''' <summary>
    ''' Clears only the three footnotes and leaves the header fields as they are.
    ''' </summary>
    Private Sub Cmd_clear_footnotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_clear_footnotes.Click
        txtFootNote_1.Text = ""
        txtFootNote_2.Text = ""
        txtFootNote_3.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the current header and footnote values as the defaults for the next Load. It then
    ''' pushes the current project and subject into their recent lists, writes the lists to
    ''' Project1..Project5 and Subject1..Subject5, and closes the dialog with OK.
    ''' </summary>
    Private Sub cmd_print_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_print.Click
        Dim J As Short

        ' Reset here so that PrintCancelled reads False whenever Print closed the dialog.
        mPrintCancelled = False

        ' save title data
        SaveSetting("EngineersToolkit", "PrintData", "Project", mProject)
        SaveSetting("EngineersToolkit", "PrintData", "JobNo", mJobNo)
        SaveSetting("EngineersToolkit", "PrintData", "Subject", mSubject)
        SaveSetting("EngineersToolkit", "PrintData", "Title", mTitle)
        SaveSetting("EngineersToolkit", "PrintData", "CalcBy", mCalcBy)
        SaveSetting("EngineersToolkit", "PrintData", "foot1", mFootnote1)
        SaveSetting("EngineersToolkit", "PrintData", "foot2", mFootnote2)
        SaveSetting("EngineersToolkit", "PrintData", "foot3", mFootnote3)


        ' The trimmed combo text is added to the front of the list. Text that is already in the
        ' list leaves the order unchanged.
        Call SaveString(mProjects, Trim(cboProject.Text))
        ' UBound of the list is 5, so this writes the keys Project1 to Project5.
        For J = 1 To UBound(mProjects)
            SaveSetting("EngineersToolkit", "PrintData", "Project" & J, mProjects(J))
        Next J

        Call SaveString(mSubjects, Trim(cboSubject.Text))
        For J = 1 To UBound(mProjects)
            SaveSetting("EngineersToolkit", "PrintData", "Subject" & J, mSubjects(J))
        Next J

        ' Ends ShowDialog with OK after all the settings have been written.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub


    ''' <summary>
    ''' Adds txt to the front of the five-slot list unless it is already there. Slots 4 down to 1
    ''' move into 5 down to 2, the old slot 5 is dropped, and txt takes slot 1. For example,
    ''' A,B,C,D,E plus F gives F,A,B,C,D, while A,B,C,D,E plus C stays the same. An empty txt
    ''' changes nothing if any slot is already empty; otherwise it is put at the front.
    ''' </summary>
    Private Sub SaveString(ByRef arr() As String, ByRef txt As String)

        Dim J As Short

        If HaveArrayString(arr, txt) = False Then
            ' Counting down copies each entry before it is overwritten. Counting up would copy
            ' slot 1 into every slot.
            For J = 5 To 2 Step -1
                arr(J) = arr(J - 1)
            Next J
            arr(1) = txt
        End If

    End Sub

    ''' <summary>
    ''' Returns True on the first exact string match among slots 1 to UBound(arr). Slot 0 is never
    ''' compared.
    ''' </summary>
    Private Function HaveArrayString(ByRef arr() As String, ByRef txt As String) As Boolean

        Dim uval As Short
        Dim J As Short

        uval = UBound(arr)
        HaveArrayString = False
        For J = 1 To uval
            If txt = arr(J) Then
                HaveArrayString = True
                Exit For
            End If
        Next J

    End Function

    ''' <summary>
    ''' Loads the last saved values, with an empty string when a setting does not exist yet.
    ''' Assigning the controls below runs their TextChanged handlers, which copy the values back
    ''' into the same fields and apply the length caps. So a stored title longer than 70 characters
    ''' is shortened here.
    ''' </summary>
    Private Sub frmCalcSheetData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        mProject = GetSetting("EngineersToolkit", "PrintData", "Project", "")
        mJobNo = GetSetting("EngineersToolkit", "PrintData", "JobNo", "")
        mSubject = GetSetting("EngineersToolkit", "PrintData", "Subject", "")
        mTitle = GetSetting("EngineersToolkit", "PrintData", "Title", "")
        mCalcBy = GetSetting("EngineersToolkit", "PrintData", "CalcBy", "")
        mFootnote1 = GetSetting("EngineersToolkit", "PrintData", "foot1", "")
        mFootnote2 = GetSetting("EngineersToolkit", "PrintData", "foot2", "")
        mFootnote3 = GetSetting("EngineersToolkit", "PrintData", "foot3", "")

        ' The recent lists are read and the dropdowns filled before the combo text is set from the
        ' saved values.
        Call GetSubjects()
        Call GetProjects()

        cboProject.Text = mProject
        txtin_1.Text = mJobNo
        cboSubject.Text = mSubject
        txtin_3.Text = mCalcBy
        txtin_4.Text = mTitle
        txtFootNote_1.Text = mFootnote1
        txtFootNote_2.Text = mFootnote2
        txtFootNote_3.Text = mFootnote3

    End Sub
    ''' <summary>
    ''' Reads Subject1..Subject5, trims them, and adds the non-empty ones to the dropdown in stored
    ''' order, newest first. Blank entries stay in the array, so SaveString still shifts over all
    ''' five slots.
    ''' </summary>
    Private Sub GetSubjects()

        Dim J As Short
        Dim txt As String

        For J = 1 To 5
            txt = GetSetting("EngineersToolkit", "PrintData", "Subject" & J, "")
            mSubjects(J) = Trim(txt)
        Next J
        For J = 1 To UBound(mSubjects)
            If Len(mSubjects(J)) > 0 Then cboSubject.Items.Add(mSubjects(J))
        Next J

    End Sub
    ''' <summary>
    ''' Same as GetSubjects for the project list and its dropdown.
    ''' </summary>
    Private Sub GetProjects()

        Dim J As Short
        Dim txt As String

        For J = 1 To 5
            txt = GetSetting("EngineersToolkit", "PrintData", "Project" & J, "")
            mProjects(J) = Trim(txt)
        Next J
        For J = 1 To UBound(mProjects)
            If Len(mProjects(J)) > 0 Then cboProject.Items.Add(mProjects(J))
        Next J

    End Sub

    ''' <summary>
    ''' Each text box on this form passes its key presses and focus changes to the General1 helpers
    ''' in the same way.
    ''' </summary>
    Private Sub txtin_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtin_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' The job number has no length cap.
    ''' </summary>
    Private Sub txtin_1_TextChanged() Handles txtin_1.TextChanged
        mJobNo = txtin_1.Text
    End Sub
    Private Sub txtin_1_Enter() Handles txtin_1.Enter
        General1.Got_focus_txt(txtin_1)
    End Sub
    Private Sub txtin_1_Leave() Handles txtin_1.Leave
        General1.Lost_focus_txt(txtin_1)
    End Sub

    Private Sub txtin_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtin_3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    Private Sub txtin_3_TextChanged() Handles txtin_3.TextChanged
        mCalcBy = txtin_3.Text
    End Sub
    Private Sub txtin_3_Enter() Handles txtin_3.Enter
        General1.Got_focus_txt(txtin_3)
    End Sub
    Private Sub txtin_3_Leave() Handles txtin_3.Leave
        General1.Lost_focus_txt(txtin_3)
    End Sub

    Private Sub txtin_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtin_4.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' The title is capped at 70 characters. The text is written back the same way as the project
    ''' text, so it is shortened in place.
    ''' </summary>
    Private Sub txtin_4_TextChanged() Handles txtin_4.TextChanged
        mTitle = txtin_4.Text
        If Len(mTitle) > 70 Then
            Beep()
            mTitle = Strings.Left(mTitle, 70)
            txtin_4.Text = mTitle
        End If
    End Sub
    Private Sub txtin_4_Enter() Handles txtin_4.Enter
        General1.Got_focus_txt(txtin_4)
    End Sub
    Private Sub txtin_4_Leave() Handles txtin_4.Leave
        General1.Lost_focus_txt(txtin_4)
    End Sub

    Private Sub txtFootNote_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFootNote_1.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' Beyond 70 characters this beeps and SendKeys queues a Tab, so focus moves to the next
    ''' control. The text is not shortened, and mFootnote1 keeps the full value.
    ''' </summary>
    Private Sub txtFootNote_1_TextChanged() Handles txtFootNote_1.TextChanged
        mFootnote1 = txtFootNote_1.Text
        If Len(mFootnote1) > 70 Then
            Beep()
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtFootNote_1_Enter() Handles txtFootNote_1.Enter
        General1.Got_focus_txt(txtFootNote_1)
    End Sub
    Private Sub txtFootNote_1_Leave() Handles txtFootNote_1.Leave
        General1.Lost_focus_txt(txtFootNote_1)
    End Sub
    Private Sub txtFootNote_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFootNote_2.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' Same as the first footnote: a beep and a queued Tab beyond 70 characters, with the full text
    ''' kept.
    ''' </summary>
    Private Sub txtFootNote_2_TextChanged() Handles txtFootNote_2.TextChanged
        mFootnote2 = txtFootNote_2.Text
        If Len(mFootnote2) > 70 Then
            Beep()
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub txtFootNote_2_Enter() Handles txtFootNote_2.Enter
        General1.Got_focus_txt(txtFootNote_2)
    End Sub
    Private Sub txtFootNote_2_Leave() Handles txtFootNote_2.Leave
        General1.Lost_focus_txt(txtFootNote_2)
    End Sub

    Private Sub txtFootNote_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFootNote_3.KeyPress
        General1.KeyPress_TAB(e)
    End Sub
    ''' <summary>
    ''' Beyond 70 characters the third footnote only beeps. Focus stays put and the full text is
    ''' kept.
    ''' </summary>
    Private Sub txtFootNote_3_TextChanged() Handles txtFootNote_3.TextChanged
        mFootnote3 = txtFootNote_3.Text
        If Len(mFootnote3) > 70 Then
            Beep()
        End If
    End Sub
    Private Sub txtFootNote_3_Enter() Handles txtFootNote_3.Enter
        General1.Got_focus_txt(txtFootNote_3)
    End Sub
    Private Sub txtFootNote_3_Leave() Handles txtFootNote_3.Leave
        General1.Lost_focus_txt(txtFootNote_3)
    End Sub

End Class
