' Declares the main form's result labels as public fields, grouped by name prefix and numbered by
' suffix. Each field is WithEvents, so any handler in frmMain that names one of them in a Handles
' clause stays bound to whatever Label the field currently holds. Assigning a new Label to a field
' moves those handlers from the old object to the new one. No field is initialized here, so each
' holds Nothing until it is assigned, and any code that sets Text or other properties must run
' after that assignment. Because they are Public, code outside the form can also read or replace
' them.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lblPass_Fail_ group covers suffixes 0 to 6, seven labels in all. They are declared out
    ''' of numeric order, which has no effect on how code reaches them by name.
    ''' </summary>
    Public WithEvents lblPass_Fail_6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lbl_res_ group covers every suffix from 0 to 33, thirty-four labels, spread through this
    ''' list in no set order. Code that picks one of these labels by number must keep the number
    ''' within 0 to 33.
    ''' </summary>
    Public WithEvents lbl_res_25 As System.Windows.Forms.Label
    Public WithEvents lbl_res_21 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_4 As System.Windows.Forms.Label
    Public WithEvents lbl_res_22 As System.Windows.Forms.Label
    Public WithEvents lbl_res_23 As System.Windows.Forms.Label
    Public WithEvents lbl_res_24 As System.Windows.Forms.Label
    Public WithEvents lbl_res_20 As System.Windows.Forms.Label
    Public WithEvents lbl_res_19 As System.Windows.Forms.Label
    Public WithEvents lbl_res_14 As System.Windows.Forms.Label
    Public WithEvents lbl_res_12 As System.Windows.Forms.Label
    Public WithEvents lbl_res_13 As System.Windows.Forms.Label
    Public WithEvents lbl_res_11 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_3 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_2 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_1 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_0 As System.Windows.Forms.Label
    Public WithEvents lbl_res_6 As System.Windows.Forms.Label
    Public WithEvents lbl_res_3 As System.Windows.Forms.Label
    Public WithEvents lbl_res_2 As System.Windows.Forms.Label
    Public WithEvents lbl_res_1 As System.Windows.Forms.Label
    Public WithEvents lbl_res_10 As System.Windows.Forms.Label
    Public WithEvents lbl_res_9 As System.Windows.Forms.Label
    Public WithEvents lbl_res_8 As System.Windows.Forms.Label
    Public WithEvents lbl_res_7 As System.Windows.Forms.Label
    Public WithEvents lbl_res_5 As System.Windows.Forms.Label
    Public WithEvents lbl_res_4 As System.Windows.Forms.Label
    Public WithEvents lbl_res_0 As System.Windows.Forms.Label
    Public WithEvents lbl_res_18 As System.Windows.Forms.Label
    Public WithEvents lbl_res_17 As System.Windows.Forms.Label
    Public WithEvents lbl_res_16 As System.Windows.Forms.Label
    Public WithEvents lbl_res_15 As System.Windows.Forms.Label
    Public WithEvents lbl_res_33 As System.Windows.Forms.Label
    Public WithEvents lbl_res_32 As System.Windows.Forms.Label
    Public WithEvents lblPass_Fail_5 As System.Windows.Forms.Label
    Public WithEvents lbl_res_31 As System.Windows.Forms.Label
    Public WithEvents lbl_res_30 As System.Windows.Forms.Label
    Public WithEvents lbl_res_27 As System.Windows.Forms.Label
    Public WithEvents lbl_res_28 As System.Windows.Forms.Label
    Public WithEvents lbl_res_29 As System.Windows.Forms.Label
    Public WithEvents lbl_res_26 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lbl_sec_data_ group covers suffixes 0 to 17, eighteen labels. Suffixes 0 to 10 are
    ''' declared here and 11 to 17 at the end of the class.
    ''' </summary>
    Public WithEvents lbl_sec_data_4 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_3 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_2 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_1 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_5 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_9 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_8 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_7 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_6 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_10 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblSecRd_ group covers suffixes 0 to 8, nine labels, with no gaps.
    ''' </summary>
    Public WithEvents lblSecRd_8 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_7 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_6 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_5 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_4 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_3 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_2 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_1 As System.Windows.Forms.Label
    Public WithEvents lblSecRd_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other groups, lbl_add_data_ has no suffix 0 and runs from 1 to 10, ten labels. A
    ''' loop that starts at 0 will find no lbl_add_data_0.
    ''' </summary>
    Public WithEvents lbl_add_data_10 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_9 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_8 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_1 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_2 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_3 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_4 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_5 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_6 As System.Windows.Forms.Label
    Public WithEvents lbl_add_data_7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Suffixes 11 to 17 complete the lbl_sec_data_ group, with 13 declared after 11 and 12.
    ''' </summary>
    Public WithEvents lbl_sec_data_17 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_16 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_15 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_14 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_12 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_11 As System.Windows.Forms.Label
    Public WithEvents lbl_sec_data_13 As System.Windows.Forms.Label
End Class
