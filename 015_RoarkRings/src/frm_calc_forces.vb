Option Strict Off
Option Explicit On

''' <summary>
''' The 2-D path's analysis screen: the user picks the support nodes in lst_nodes (row 0 is the
''' header) and their kind; Analyse solves the ring of straight members with the stiffness
''' method under the 2-D cases of comb_ and opens the result plots.
''' </summary>
Public Class frm_calc_forces
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row 0 is a header, so row i lists node i and a selected index is used directly as the node
    ''' number.
    ''' </summary>
    Public WithEvents lst_nodes As System.Windows.Forms.ListBox
    Public WithEvents pic_comb As System.Windows.Forms.PictureBox
    Public WithEvents cboSupport As System.Windows.Forms.ComboBox
    Public WithEvents txtE As System.Windows.Forms.TextBox
    Public WithEvents lbl_warn As System.Windows.Forms.Label
    Friend WithEvents cmdAnalyse As System.Windows.Forms.Button
    Friend WithEvents cmdReturn As System.Windows.Forms.Button
    Private lblNodes, lblSupport, lblE As System.Windows.Forms.Label

    Public Sub New()
        lst_nodes = New ListBox : pic_comb = New PictureBox : cboSupport = New ComboBox : txtE = New TextBox
        lbl_warn = New Label : cmdAnalyse = New Button : cmdReturn = New Button
        lblNodes = New Label : lblSupport = New Label : lblE = New Label
        lblNodes.Text = "Support nodes (select one or more)" : lblNodes.Location = New Point(8, 8) : lblNodes.Size = New Size(200, 18)
        lst_nodes.Location = New Point(8, 28) : lst_nodes.Size = New Size(200, 300)
        ' MultiExtended lets Shift and Ctrl pick several support nodes at once.
        lst_nodes.SelectionMode = SelectionMode.MultiExtended
        lst_nodes.Name = "lst_nodes"
        lblSupport.Text = "Supports are" : lblSupport.Location = New Point(8, 336) : lblSupport.Size = New Size(90, 18)
        cboSupport.DropDownStyle = ComboBoxStyle.DropDownList
        cboSupport.Items.AddRange(New Object() {"Pinned", "Fixed"})
        ' Index 1 is Fixed; cmdAnalyse passes SelectedIndex = 1 as the fixed flag, so the order of
        ' these two items matters.
        cboSupport.SelectedIndex = 1
        cboSupport.Location = New Point(100, 334) : cboSupport.Size = New Size(108, 21)
        lblE.Text = "E  (N/mm2)" : lblE.Location = New Point(8, 364) : lblE.Size = New Size(90, 18)
        ' Val reads the leading number and gives 0 for text that does not start with one.
        txtE.Text = "205000" : txtE.Location = New Point(100, 362) : txtE.Size = New Size(108, 20)
        pic_comb.Location = New Point(220, 28) : pic_comb.Size = New Size(300, 300) : pic_comb.BorderStyle = BorderStyle.FixedSingle
        lbl_warn.Location = New Point(220, 336) : lbl_warn.Size = New Size(300, 36) : lbl_warn.Visible = False
        cmdAnalyse.Text = "Analyse" : cmdAnalyse.Location = New Point(340, 392) : cmdAnalyse.Size = New Size(86, 26)
        cmdReturn.Text = "Return" : cmdReturn.Location = New Point(434, 392) : cmdReturn.Size = New Size(86, 26)
        MyBase.Controls.AddRange(New Control() {lblNodes, lst_nodes, lblSupport, cboSupport, lblE, txtE, pic_comb, lbl_warn, cmdAnalyse, cmdReturn})
        Me.ClientSize = New Size(530, 428)
        Me.Text = "2-D analysis - supports"
    End Sub

    ''' <summary>frm_Main reaches lst_nodes by name: frm_calc_forces.Controls("lst_nodes").Items.</summary>
    Public Shadows Function Controls(ByVal key As String) As Object
        ' The ControlCollection string indexer finds a child by Name and gives Nothing when none
        ' matches, which is why lst_nodes.Name is set in New.
        Return MyBase.Controls(key)
    End Function

    Private Sub frm_calc_forces_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pic_comb.Image = DrawCombinationBMP(pic_comb.Width, pic_comb.Height)
        ' Rebuilds the list only when it holds the header at most, so a list already filled, for
        ' example by frm_Main through Controls, is left as it is.
        If lst_nodes.Items.Count <= 1 And gNode_Numbers IsNot Nothing Then
            lst_nodes.Items.Clear()
            lst_nodes.Items.Add("Node" & vbTab & "angle")
            ' Capped at both no_points and the first bound of gNode_Numbers; column 1 gives the
            ' node number and column 2 the angle, shown in whole units.
            For i As Integer = 1 To Math.Min(no_points, UBound(gNode_Numbers, 1))
                lst_nodes.Items.Add(CStr(gNode_Numbers(i, 1)) & vbTab & Format(gNode_Numbers(i, 2), "0"))
            Next
        End If
    End Sub

    Private Sub frm_calc_forces_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Redraws each time the form becomes visible, so the picture follows the combination as it
        ' stands when the form is shown again after Hide.
        If Me.Visible Then pic_comb.Image = DrawCombinationBMP(pic_comb.Width, pic_comb.Height)
    End Sub

    Private Sub cmdAnalyse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnalyse.Click
        Dim nodes As New List(Of Integer)
        For Each idx As Integer In lst_nodes.SelectedIndices
            ' Skips the header row; an empty selection is still passed on, and Solve2DRing's
            ' message decides what happens.
            If idx > 0 Then nodes.Add(idx)
        Next
        ' An empty string means success; any other text is shown as the warning and the form stays
        ' open.
        Dim msg As String = Solve2DRing(nodes, cboSupport.SelectedIndex = 1, Val(txtE.Text))
        If msg <> "" Then
            lbl_warn.Text = msg
            lbl_warn.BackColor = Color.Red
            lbl_warn.ForeColor = Color.White
            lbl_warn.Visible = True
            Exit Sub
        End If
        lbl_warn.Visible = False
        frm_plots.Show()
        Me.Hide()
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        frm_section.Show()
        Me.Hide()
    End Sub
End Class
