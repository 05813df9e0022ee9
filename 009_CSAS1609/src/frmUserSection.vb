' Collects the dimensions of a user-defined I, channel, hollow rectangular or circular hollow
' section, shows a scaled preview, and hands a new cSectionProperties object to whatever object
' was assigned through CallingObject. Choosing a shape option sets mSectionShape and
' mSectionDescriptor, then SetScreen relabels and hides inputs and ShowPreview redraws. Typing in
' boxes 1 to 4 also redraws. On OK, ReadAllInputData refills the fields from the text boxes,
' CheckInputData validates them, and ProceedToMainScreen stores the entry in an in-memory history,
' writes the result to the caller and hides the form. Choosing a history entry in the combo
' refills the shape and boxes. mSectionShape and mUnits are read by almost every method, so they
' must be set before SetScreen, ReadAllInputData or DrawSectionBMP run.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class frmUserSection

    Private IsInitializing As Boolean

    ''' <summary>
    ''' Rebuilt on each successful OK by ProceedToMainScreen and then passed to the caller; nothing
    ''' else in this form reads it.
    ''' </summary>
    Dim mS As cSectionProperties                        'Section object created during input

    Dim mLoadingForm As Boolean

    Dim mUserDescription As String                      'eg PS1 140 x 15
    ''' <summary>
    ''' Only "I", "[", "[]" and "O" are handled by the reading, checking and drawing code;
    ''' optShape_CheckedChanged sets it.
    ''' </summary>
    Dim mSectionShape As String                         'Shape code such as "O" "I" etc
    Dim mSectionDescriptor As String                    'Shape class as used in computer program: UB, RHS, SHS, TUB etc
    Dim mDepth As Double                                'Actual total section depth (NOT inside dimension when a tube is used)
    Dim mBf As Double                                    'Flange breadth
    Dim mTf As Double                                    'Flange thickness
    Dim mtw As Double                                    'Web thickness
    Dim mArea As Double                                  'x-sectional Area
    ''' <summary>
    ''' These section constants, along with mArea, are reset to zero by ReadAllInputData and are
    ''' never read from the form, so history entries store them as zero.
    ''' </summary>
    Dim mImajor As Double
    Dim mIminor As Double
    Dim mWplMajor As Double
    Dim mWplMinor As Double
    Dim mJ_tor As Double
    Dim mIw As Double
    ''' <summary>
    ''' Web stiffener spacing from box 12; read only for the three flanged shapes.
    ''' </summary>
    Dim mWebStiffCentres As Double
    ''' <summary>
    ''' A VB Collection, so its indices start at 1; the combo list is rebuilt from it in the same
    ''' order, so combo index i matches item i + 1. It is created at Load and survives while the
    ''' form is only hidden.
    ''' </summary>
    Dim mcPreviousSections As Collection                'A collection of cPreviousSection class objects
    ''' <summary>
    ''' Late-bound; it must expose SectionObject and UserSectionCancelled and be assigned before OK
    ''' or Cancel is pressed, because both are written through it directly.
    ''' </summary>
    Dim mCallingObject As Object

    Dim mUnits As String                                'Either "mm" or "in"
    ''' <summary>
    ''' Only stored; the units used for labels and for the result are kept in mUnits.
    ''' </summary>
    Dim mCodeCheckUnits As String

    Public WriteOnly Property CallingObject() As Object
        Set(ByVal value As Object)
            mCallingObject = value
        End Set
    End Property

    ''' <summary>
    ''' Checking an option button raises its CheckedChanged handler, which sets mUnits and relabels
    ''' the form; any other value leaves the buttons unchanged.
    ''' </summary>
    Public WriteOnly Property CodeCheckUnits() As String
        Set(ByVal value As String)
            mCodeCheckUnits = value
            Select Case value
                Case "in"
                    optUnits_inch.Checked = True
                Case "mm"
                    optUnits_mm.Checked = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Tests only the dimensions the current shape uses, stopping at the first missing one. Val
    ''' gives 0 for blank or non-numeric text, so an empty depth box reports "Depth missing". The
    ''' result comes back through the ByRef flag, and the message is shown here.
    ''' </summary>
    Private Sub CheckInputData(ByRef DataNeedsCorrecting As Boolean)
        Dim s As String = ""
        DataNeedsCorrecting = False
        Select Case Me.mSectionShape
            Case "I", "[", "[]"
                If Me.mDepth <= 0 Then
                    s = "Depth missing" & vbCrLf
                ElseIf Me.mBf <= 0 Then
                    s = "Flange breadth missing" & vbCrLf
                ElseIf Me.mTf <= 0 Then
                    s = "Flange thickness missing" & vbCrLf
                ElseIf Me.mtw <= 0 Then
                    s = "Web thickness missing" & vbCrLf
                End If
                ' For a hollow rectangle both webs must fit inside the breadth: Bf 100 with tw 60
                ' gives 120 > 100 and is rejected, while tw 50 gives exactly 100 and passes.
                If Me.mSectionShape = "[]" Then
                    Dim length1 As Double = 2 * mtw
                    If length1 > mBf Then
                        s = "Web thickness >= (flange breadth) / 2 " & vbCrLf
                    End If
                End If

            Case "O"
                If Me.mDepth <= 0 Then
                    s = "Depth missing" & vbCrLf
                ElseIf Me.mtw <= 0 Then
                    s = "Wall thickness missing" & vbCrLf
                ElseIf Me.mDepth - 2 * mtw <= 0 Then
                    s = "Internal diameter is > external. " & vbCrLf & vbCrLf
                End If
        End Select
        If Len(s) > 0 Then
            DataNeedsCorrecting = True
        End If

        If DataNeedsCorrecting Then
            MsgBox(s, MsgBoxStyle.Critical, "Data error") : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs only after CheckInputData has passed. It re-reads the boxes, saves a history entry
    ''' under the combo text, then builds the result object from the same fields.
    ''' </summary>
    Private Sub ProceedToMainScreen()
        ReadAllInputData()
        mUserDescription = Me.cboPreviousSections.Text
        Call SaveSectionData()
        mS = New cSectionProperties
        mS.ID = Me.mSectionDescriptor
        mS.UserDescription = Me.mUserDescription
        ' Flange breadth and thickness are passed twice, so both flanges are equal;
        ' SaveSectionData stores the same pair twice.
        mS.SetDimensionsByShape(Me.mSectionShape, Me.mDepth, Me.mBf, Me.mTf, Me.mBf, Me.mTf, Me.mtw)
        ' A unit string other than "in" or "mm" leaves mS.Units unset.
        Select Case mUnits
            Case "in"
                mS.Units = "inch"
            Case "mm"
                mS.Units = "mm"
        End Select
        ' ReadAllInputData starts this at 0 for every shape, so only a negative entry in box 12
        ' skips the assignment; a zero spacing is still passed on.
        If Me.mWebStiffCentres >= 0 Then mS.WebStiffenerCentres = Me.mWebStiffCentres
        ' Writing to the caller is the form's real result. Clearing the boxes afterwards raises
        ' TextChanged, so the preview is redrawn from the now-empty values.
        mCallingObject.SectionObject = mS
        Me.txtIn_0.Text = ""
        Me.txtIn_1.Text = ""
        Me.txtIn_2.Text = ""
        Me.txtIn_3.Text = ""
        Me.txtIn_4.Text = ""
        Me.txtIn_5.Text = ""
        Me.txtIn_6.Text = ""
        Me.txtIn_7.Text = ""
        Me.txtIn_8.Text = ""
        Me.txtIn_9.Text = ""
        Me.txtIn_10.Text = ""
        Me.txtIn_11.Text = ""
        Me.txtIn_12.Text = ""
        Me.cboPreviousSections.Text = ""
        ' Hide rather than Close keeps the instance and its history for the next time it is shown.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Everything is zeroed first, so fields the current shape does not use read 0. For example, a
    ''' CHS carries no breadth or flange thickness left over from an earlier I-section.
    ''' </summary>
    Private Sub ReadAllInputData()
        Me.mDepth = 0
        Me.mBf = 0
        Me.mtw = 0
        Me.mTf = 0
        Me.mImajor = 0
        Me.mIminor = 0
        Me.mWplMajor = 0
        Me.mWplMinor = 0
        Me.mJ_tor = 0
        Me.mArea = 0
        Me.mIw = 0
        Me.mWebStiffCentres = 0

        Select Case Me.mSectionShape
            Case "I", "[", "[]"
                Me.mDepth = Val(txtIn_1.Text)
                Me.mBf = Val(txtIn_2.Text)
                Me.mTf = Val(txtIn_3.Text)
                Me.mtw = Val(txtIn_4.Text)
                Me.mWebStiffCentres = Val(txtIn_12.Text)
            ' For a circular hollow section, box 2 holds the wall thickness, which is stored in
            ' mtw.
            Case "O"
                Me.mDepth = Val(txtIn_1.Text)
                Me.mtw = Val(txtIn_2.Text)
        End Select
    End Sub

    ''' <summary>
    ''' Copies a saved section back into the option buttons and text boxes so it can be edited or
    ''' accepted again.
    ''' </summary>
    Private Sub cboPreviousSections_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPreviousSections.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        '+++VERSION 2, PORTED+++
        Dim s As Object                                      'Selected previous section
        If Me.cboPreviousSections.SelectedIndex < 0 Then Exit Sub                                           'Happens when focus lost due to mouse click
        mUserDescription = Me.cboPreviousSections.Text
        ' The Collection is 1-based while SelectedIndex is 0-based, hence the + 1.
        s = mcPreviousSections.Item(Me.cboPreviousSections.SelectedIndex + 1)
        ' s is declared Object, so its members are resolved at run time.
        Select Case s.SectionShape
            Case "O"
                ' Checking the option first runs optShape_CheckedChanged, which sets mSectionShape
                ' and relabels the form before the boxes are filled. Each box assignment then
                ' raises TextChanged and redraws.
                Me.optShape_CHS.Checked = True
                Me.txtIn_1.Text = s.Depth
                Me.txtIn_2.Text = s.tweb
            Case "I", "[", "[]"
                Select Case s.SectionShape
                    Case "I" : Me.optShape_UB.Checked = True
                    Case "[" : Me.optShape_C.Checked = True
                    Case "[]" : Me.optShape_RHS.Checked = True
                End Select
                Me.txtIn_1.Text = s.Depth
                Me.txtIn_2.Text = s.Bflange1
                Me.txtIn_3.Text = s.Tflange1
                Me.txtIn_4.Text = s.tweb
                ' A zero spacing clears box 12.
                If s.WebStiffenerCentres > 0 Then
                    Me.txtIn_12.Text = s.WebStiffenerCentres
                Else
                    Me.txtIn_12.Text = ""
                End If
            ' An unrecognised shape code leaves the option buttons and boxes as they were.
            Case Else : '"unknown"
        End Select
        ' A shape change empties the combo text, so the chosen description is put back.
        Me.cboPreviousSections.Text = mUserDescription
        s = Nothing

    End Sub
    '+++END VERSION 2, PORTED+++

    Private Sub cboPreviousSections_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPreviousSections.Enter
        ' Yellow background for the active control
        Me.cboPreviousSections.BackColor = System.Drawing.ColorTranslator.FromOle(&H80FFFF)
    End Sub

    ''' <summary>
    ''' Turns Enter into a Tab so focus moves to the next control. Keys.Enter is 13, the same code
    ''' as a carriage return. Setting KeyAscii to 0 and Handled stops the Enter character reaching
    ''' the combo.
    ''' </summary>
    Private Sub cboPreviousSections_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPreviousSections.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        '+++VERSION 2, PORTED+++
        Select Case KeyAscii
            Case Keys.Enter 'Return key
                SendKeys.Send("{TAB}")
                KeyAscii = 0
        End Select

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cboPreviousSections_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPreviousSections.Leave
        '+++VERSION 2, PORTED+++

        Me.cboPreviousSections.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Index 0 is Cancel and index 1 is OK. On OK the cancel flag is cleared before validation, so
    ''' a failed check leaves the form open with the flag already False.
    ''' </summary>
    Private Sub cmdFinished_Click(ByVal index As Short)
        Select Case index
            Case 0
                'cancel
                Me.Hide()
                mCallingObject.UserSectionCancelled = True
            Case 1
                mCallingObject.UserSectionCancelled = False
                ReadAllInputData()
                Dim DataNeedsCorrecting As Boolean
                CheckInputData(DataNeedsCorrecting)
                If DataNeedsCorrecting Then Exit Sub
                ProceedToMainScreen()


        End Select
    End Sub

    ''' <summary>
    ''' The flag named DoesNotExist becomes True when an entry with the same UniqueID is already
    ''' stored. A new entry is added only while it stays False, so reusing a description keeps the
    ''' first-saved dimensions. An empty description is stored like any other.
    ''' </summary>
    Private Sub SaveSectionData()
        Dim p As cPreviousSection                            'New Section object
        Dim s As cPreviousSection                            'Existing 
        Dim DoesNotExist As Boolean
        For Each s In mcPreviousSections
            If Me.mUserDescription = s.UniqueID Then DoesNotExist = True
        Next s
        If DoesNotExist = False Then
            p = New cPreviousSection
            p.UniqueID = Me.mUserDescription
            p.ID = Me.mSectionDescriptor
            p.SectionShape = Me.mSectionShape
            p.Depth = Me.mDepth
            p.Bflange1 = Me.mBf
            p.Tflange1 = Me.mTf
            p.Bflange2 = Me.mBf
            p.Tflange2 = Me.mTf
            p.tweb = mtw
            p.Area = Me.mArea
            p.Imajor = Me.mImajor
            p.Iminor = Me.mIminor
            p.PlasticModMajor = Me.mWplMajor
            p.PlasticModMinor = Me.mWplMinor
            p.Jtorsion = Me.mJ_tor
            p.Iwarping = Me.mIw
            p.WebStiffenerCentres = Me.mWebStiffCentres
            mcPreviousSections.Add(p)
            ' The combo is cleared and refilled from the collection so the list order stays
            ' aligned with the collection's 1-based indices.
            Me.cboPreviousSections.Items.Clear()
            For Each s In mcPreviousSections
                Me.cboPreviousSections.Items.Add(s.UniqueID)
            Next s
        End If
    End Sub

    'Draw rectangular solid bodies to represent the selected section
    Private Function DrawSectionBMP(ByVal wid As Integer, ByVal hgt As Integer) As Bitmap
        ' Reads the text boxes directly rather than the fields, so the preview follows typing
        ' before OK and no validated data is required.
        Dim depth As Single = CSng(Val(txtIn_1.Text))
        Dim Bflange As Single = CSng(Val(txtIn_2.Text))
        Dim Tflange As Single = CSng(Val(txtIn_3.Text))
        Dim tweb As Single = CSng(Val(txtIn_4.Text))
        Select Case mSectionShape
            Case "I", "[", "[]"
            ' For CHS the wall thickness is in box 2; Bflange also holds that value but the circle
            ' branch does not use it.
            Case "O"
                tweb = CSng(Val(txtIn_2.Text))
        End Select
        Dim BMP1 As Bitmap
        Dim g As Graphics

        ' Shapes are fitted into 70% of the picture size so there is a margin around them.
        Const scale = 0.7
        Dim mY As Single                                        'Scaled depth
        Dim mX As Single                                        'Scaled breadth
        Dim depthq As Single                                    'Scale factor in x
        Dim y As Single = 0                                     'Y-position in drawing
        Dim x As Single = 0                                     'X-position in drawing
        Dim LenY As Single                                      'Length in y
        Dim LenX As Single                                      'Length in x
        Dim TFQ As Single                                       'Flange thickness
        Dim TWQ As Single                                       'Web thickness
        Dim scalefac As Single                                  'Generic scale factors. Value < 1
        Dim dum1 As Single                                      'Dummy

        ' The caller owns the returned bitmap; ShowPreview disposes the previous one.
        BMP1 = New Bitmap(wid, hgt)
        g = Graphics.FromImage(BMP1) 'Set g to new graphic BMP image
        g.Clear(Color.White)

        '---ERROR HANDLER---- in the Function only
        On Error GoTo DrawSectionBMP_Load_Error

        'transform origin to middle of screen
        g.TranslateTransform(wid / 2, hgt / 2)
        ' The origin was moved to the bitmap centre just above, so every shape below is placed
        ' relative to the middle.
        g.TextRenderingHint = TextRenderingHint.AntiAlias
        g.SmoothingMode = SmoothingMode.AntiAlias

        Dim p8 As New Pen(Color.Black, 2.0F)
        p8.DashStyle = DashStyle.Dash
        p8.EndCap = System.Drawing.Drawing2D.LineCap.ArrowAnchor

        'Font
        Dim font As Font = New Font("Arial", 11, FontStyle.Regular)
        Dim fontBrush As Brush = New SolidBrush(Color.Red)

        'Brush
        Dim brushBlack As Brush = New SolidBrush(Color.Black)
        Dim brushRed As Brush = New SolidBrush(Color.Red)
        Dim brushGreen As Brush = New SolidBrush(Color.Green)
        Dim brushWhite As Brush = New SolidBrush(Color.White)

        'Calculate scale factors: Draw to rectangle with width = wid*scale
        Select Case mSectionShape
            ' Two factors are computed: height-based from depth, and width-based from the wider of
            ' flange and web. The smaller one is kept. For example, wid 200, hgt 300, depth 500
            ' and Bf 200 give 0.7*300/500 = 0.42 and 0.7*200/200 = 0.7, so 0.42 is kept and the
            ' section is drawn 210 tall by 84 wide.
            Case "I", "[", "[]"
                scalefac = CSng(scale * hgt / depth)
                dum1 = Bflange
                If tweb >= dum1 Then dum1 = tweb
                ' When flange and web are both zero, the width factor is skipped and the
                ' height-based factor stands.
                If dum1 > 0 Then                      'Avoids overflow !!
                    depthq = CSng(scale * wid / dum1)

                    'Drawing area size chosen so rectangle will fit in x and y
                    If scalefac < depthq Then
                        scalefac = scalefac                 'i.e. do nowt !
                    Else
                        scalefac = depthq
                    End If
                End If                        'dum1 > 0
            Case "O"
                ' A circle is scaled by width only, so its drawn diameter is 0.7*wid; wid 200
                ' gives 140 whatever the height.
                scalefac = CSng(scale * wid / depth)
        End Select
        ' A zero depth makes the division infinite. Forcing 0 draws every shape with zero size
        ' instead of passing infinite sizes to GDI+.
        If Single.IsInfinity(scalefac) Then scalefac = 0

        'Set basic dims to scale
        mY = scalefac * depth
        mX = scalefac * Bflange
        TFQ = scalefac * Tflange
        TWQ = scalefac * tweb

        ' With the origin at the centre, each top-left corner is minus half the scaled size, e.g.
        ' y = -mY/2.
        Select Case mSectionShape
            Case "I", "["
                If mSectionShape = "I" Then
                    'Web
                    x = -1 * TWQ / 2                               'x-position of top left corner
                    y = -1 * mY / 2                                'y-position of top left corner
                    LenX = TWQ
                    g.DrawRectangle(Pens.Black, x, y, LenX, mY)
                    g.FillRectangle(brushBlack, x, y, LenX, mY)

                Else
                    'Channel web
                    x = -1 * mX / 2                                'x-position of top left corner
                    y = -1 * mY / 2                                'y-position of top left corner
                    LenX = TWQ
                    g.DrawRectangle(Pens.Black, x, y, LenX, mY)
                    g.FillRectangle(brushBlack, x, y, LenX, mY)
                End If
                'Flange
                x = -1 * mX / 2                                'x-position of top left corner
                y = -1 * mY / 2                                'y-position of top left corner
                LenX = mX
                LenY = TFQ
                g.DrawRectangle(Pens.Black, x, y, LenX, LenY)
                g.FillRectangle(brushBlack, x, y, LenX, LenY)
                x = -1 * mX / 2                                'x-position of top left corner
                ' -mY/2 + mY - TFQ simplifies to mY/2 - TFQ, so the bottom flange's lower edge
                ' lies on the bottom of the section.
                y = -1 * mY / 2 + mY - TFQ                     'y-position of top left corner
                LenX = mX
                LenY = TFQ
                g.DrawRectangle(Pens.Black, x, y, LenX, LenY)
                g.FillRectangle(brushBlack, x, y, LenX, LenY)
            Case "[]"

                'Left web
                x = -1 * mX / 2                                'x-position of top left corner
                y = -1 * mY / 2                                'y-position of top left corner
                LenX = TWQ
                g.DrawRectangle(Pens.Black, x, y, LenX, mY)
                g.FillRectangle(brushBlack, x, y, LenX, mY)

                'Right web
                x = -1 * mX / 2 + mX - LenX    'x-position of top left corner
                y = -1 * mY / 2                                'y-position of top left corner
                g.DrawRectangle(Pens.Black, x, y, LenX, mY)
                g.FillRectangle(brushBlack, x, y, LenX, mY)

                'Top flange
                x = -1 * mX / 2                                'x-position of top left corner
                y = -1 * mY / 2                                'y-position of top left corner
                LenX = mX
                LenY = TFQ
                g.DrawRectangle(Pens.Black, x, y, LenX, LenY)
                g.FillRectangle(brushBlack, x, y, LenX, LenY)
                'Bottom flange
                x = -1 * mX / 2                                'x-position of top left corner
                y = -1 * mY / 2 + mY - TFQ                     'y-position of top left corner
                g.DrawRectangle(Pens.Black, x, y, LenX, LenY)
                g.FillRectangle(brushBlack, x, y, LenX, LenY)

            Case "O"
                Dim penBlack1 = New Pen(Color.Black, 1.0F)
                ' The tube is drawn as a black disc with a white disc inset by the wall. For
                ' example, a scaled diameter of 140 with wall 14 gives an inner disc of 112
                ' starting 14 in from each side.
                If depth > 2 * tweb Then

                    x = -1 * mY / 2                                 'x-position of top left corner
                    y = -1 * mY / 2                                 'y-position of top left corner
                    LenX = mY
                    LenY = mY
                    g.DrawEllipse(penBlack1, x, y, LenX, LenY)
                    g.FillEllipse(brushBlack, x, y, LenX, LenY)

                    x = -1 * mY / 2 + TWQ                           'x-position of top left corner
                    y = -1 * mY / 2 + TWQ                           'y-position of top left corner
                    LenX = mY - 2 * TWQ
                    LenY = LenX
                    g.DrawEllipse(penBlack1, x, y, LenX, LenY)
                    g.FillEllipse(brushWhite, x, y, LenX, LenY)
                Else
                    '"Internal diameter is > external."
                    g.DrawString("ID>OD", font, fontBrush, -10, 0)
                    font.Dispose()
                    fontBrush.Dispose()
                End If
                penBlack1.Dispose()
        End Select

        ' Pens, brushes, the font and the Graphics are released before the bitmap is returned.
        p8.Dispose()
        font.Dispose()
        fontBrush.Dispose()
        brushBlack.Dispose()
        brushRed.Dispose()
        brushGreen.Dispose()
        brushWhite.Dispose()
        g.Dispose()
        Return BMP1

        '------ERROR HANDLER-----
DrawSectionBMP_Load_Error:
        ' Any run-time error after On Error lands here. After the message the function ends
        ' without a Return, so it yields Nothing and ShowPreview leaves the picture empty.
        MsgBox("In DrawSectionBMP. ERROR", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, vbNullString)
        '------END ERROR HANDLER-----
    End Function

    ''' <summary>
    ''' Creates the history collection, takes the units from the inch option, and runs the shape
    ''' handler with index 1, which sets I-section defaults, labels and the first preview.
    ''' </summary>
    Private Sub frmUserSection_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        mLoadingForm = True
        mcPreviousSections = New Collection
        If Me.optUnits_inch.Checked Then mUnits = "in" Else mUnits = "mm"

        Call optShape_CheckedChanged(1)
        mLoadingForm = False
    End Sub

    '  Option box click
    Private Sub optShape_CheckedChanged(ByVal index As Short)
        If IsInitializing Then Exit Sub
        Dim s As String = ""
        'Select section
        s = "Section identifier. . .  "
        Me.cboPreviousSections.Text = ""

        ' The index passed in chooses the shape, not the Checked state of any button. Clearing the
        ' combo text above is why the history handler puts the description back.
        Select Case index
            Case 1
                Me.mSectionDescriptor = "UB"
                Me.mSectionShape = "I"
                s = s & "e.g.  1000x300 50/20 PG  "
            Case 2
                Me.mSectionDescriptor = "RSC"
                Me.mSectionShape = "["
                s = s & "eg. 300 x 100 20/8 RSC"
            Case 3
                Me.mSectionDescriptor = "RHS"
                Me.mSectionShape = "[]"
                s = s & "e.g.  1000x300 50/20 RHS "
                Me.lbl_PG.Text = ""
            Case 4
                Me.mSectionDescriptor = "CHS"
                Me.mSectionShape = "O"
                s = s & "e.g.  1000x30.5 CHS   ..."
                Me.lbl_PG.Text = ""
        End Select

        Me.lblSectID.Text = s

        ' SetScreen depends on the mSectionShape just set, and ShowPreview then redraws the new
        ' shape from whatever values are in the boxes.
        SetScreen()

        ShowPreview()

    End Sub

    'When a text value changes the preview must be refreshed
    'No data checking is assumed at this point
    Private Sub txtIn_TextChanged(ByVal index As Short)
        If IsInitializing Then Exit Sub
        Select Case index
            Case 1, 2
                ShowPreview()

            Case 3, 4
                ' Boxes 3 and 4 are hidden for CHS and do not affect the circle, so their changes
                ' skip the redraw.
                If mSectionShape <> "O" Then ShowPreview()

        End Select

    End Sub

    Private Sub ShowPreview()
        ' The new image is assigned before the old one is disposed, so the picture box never holds
        ' a disposed bitmap; a Nothing result simply clears the preview.
        Dim oldImage As Image = Pic_draw.Image
        Pic_draw.Image = DrawSectionBMP(Me.Pic_draw.Width, Me.Pic_draw.Height)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    'Set screen text
    Private Sub SetScreen()
        ' Every input is made visible first, then hidden per shape. Only labels and visibility
        ' change here; values already entered are kept.
        Me.lblTf.Visible = True
        Me.lbltw.Visible = True
        Me.txtIn_3.Visible = True
        Me.txtIn_4.Visible = True
        Me.txtIn_12.Visible = True

        Select Case mSectionShape
            Case "O"
                Select Case mUnits
                    Case "mm"
                        Me.lblDepth.Text = "Diameter              (mm)"
                        ' For CHS, box 2 is relabelled as wall thickness because ReadAllInputData
                        ' and DrawSectionBMP both read it that way for "O".
                        Me.lblBreadth.Text = "Wall thickness     (mm)"
                    Case "in"
                        Me.lblDepth.Text = "Diameter             (in)"
                        Me.lblBreadth.Text = "Wall thickness    (in)"
                End Select

                Me.lblTf.Visible = False
                Me.lbltw.Visible = False
                Me.lblArea.Visible = False
                Me.lblIx.Visible = False
                Me.lblIy.Visible = False
                Me.lbldescP.Visible = False
                Me.lblSx.Visible = False
                Me.lblSy.Visible = False
                Me.lbldescJ.Visible = False
                Me.lblJ.Visible = False
                Me.lbldescIw.Visible = False
                Me.lblH.Visible = False

                Me.txtIn_3.Visible = False
                Me.txtIn_4.Visible = False
                Me.txtIn_5.Visible = False
                Me.txtIn_6.Visible = False
                Me.txtIn_7.Visible = False
                Me.txtIn_8.Visible = False
                Me.txtIn_9.Visible = False
                Me.txtIn_10.Visible = False
                Me.txtIn_11.Visible = False
                Me.txtIn_12.Visible = False
            Case Else        'I, [, |], etc
                Select Case mUnits
                    Case "mm"
                        Me.lblDepth.Text = "Total depth              (mm)"
                        Me.lblBreadth.Text = "Flange breadth        (mm)"
                    Case "in"
                        Me.lblDepth.Text = "Total depth              (in)"
                        Me.lblBreadth.Text = "Flange breadth        (in)"
                End Select

                Me.lblTf.Visible = True
                Me.lbltw.Visible = True
                Me.txtIn_3.Visible = True
                Me.txtIn_4.Visible = True
                Me.txtIn_12.Visible = True
                Me.lbldescP.Visible = True
        End Select

        ' The thickness labels are set for every shape, even while hidden, so they are correct
        ' when a flanged shape is chosen again.
        Select Case mUnits
            Case "in"
                lblTf.Text = "Flange thickness     (in)"
                lbltw.Text = "Web thickness        (in)"
            Case "mm"
                lblTf.Text = "Flange thickness     (mm)"
                lbltw.Text = "Web thickness        (mm)"
        End Select

    End Sub

    Private Sub optUnits_inch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_inch.CheckedChanged
        ' Switching units only relabels the form; typed numbers are not converted. mUnits decides
        ' mS.Units when OK is pressed.
        mUnits = "in"
        Call SetScreen()
    End Sub

    Private Sub optUnits_mm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUnits_mm.CheckedChanged
        mUnits = "mm"
        Call SetScreen()
    End Sub
    ''' <summary>
    ''' Only boxes 1 to 4 are wired to the shared enter, key and leave helpers.
    ''' </summary>
    Private Sub txtinp_1_Enter() Handles txtIn_1.Enter
        Got_focus_txt(Me.txtIn_1)
    End Sub
    Private Sub txtinp_2_Enter() Handles txtIn_2.Enter
        Got_focus_txt(Me.txtIn_2)
    End Sub
    Private Sub txtinp_3_Enter() Handles txtIn_3.Enter
        Got_focus_txt(Me.txtIn_3)
    End Sub
    Private Sub txtinp_4_Enter() Handles txtIn_4.Enter
        Got_focus_txt(Me.txtIn_4)
    End Sub
    Private Sub txtIn_1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_1.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_2.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_3.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtIn_4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIn_4.KeyPress
        KeyPress_TAB(e)
    End Sub
    Private Sub txtinp_1_Leave() Handles txtIn_1.Leave
        Call Lost_focus_txt(Me.txtIn_1)
    End Sub
    Private Sub txtinp_2_Leave() Handles txtIn_2.Leave
        Call Lost_focus_txt(Me.txtIn_2)
    End Sub
    Private Sub txtinp_3_Leave() Handles txtIn_3.Leave
        Call Lost_focus_txt(Me.txtIn_3)
    End Sub
    Private Sub txtinp_4_Leave() Handles txtIn_4.Leave
        Call Lost_focus_txt(Me.txtIn_4)
    End Sub
    Private Sub txtIn_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn_1.TextChanged
        ' Each wrapper passes its box number so txtIn_TextChanged can decide whether the preview
        ' needs redrawing.
        Call txtIn_TextChanged(1)
    End Sub
    Private Sub txtIn_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn_2.TextChanged
        Call txtIn_TextChanged(2)
    End Sub
    Private Sub txtIn_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn_3.TextChanged
        Call txtIn_TextChanged(3)
    End Sub
    Private Sub txtIn_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIn_4.TextChanged
        Call txtIn_TextChanged(4)
    End Sub

    Private Sub cmdFinished_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinished_0.Click
        ' Cancel is index 0 and OK is index 1 in cmdFinished_Click.
        cmdFinished_Click(0)
    End Sub
    Private Sub cmdFinished_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinished_1.Click
        Call cmdFinished_Click(1)
    End Sub
    Private Sub optShape_UB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShape_UB.CheckedChanged
        ' The numbers 1 to 4 match the Case values in optShape_CheckedChanged: I, channel, hollow
        ' rectangle, circular hollow.
        Call optShape_CheckedChanged(1)
    End Sub
    Private Sub optShape_C_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShape_C.CheckedChanged
        Call optShape_CheckedChanged(2)
    End Sub
    Private Sub optShape_RHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShape_RHS.CheckedChanged
        Call optShape_CheckedChanged(3)
    End Sub
    Private Sub optShape_CHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShape_CHS.CheckedChanged
        Call optShape_CheckedChanged(4)
    End Sub

End Class
