<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicensedClient
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnUnregister = New System.Windows.Forms.Button()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.txtServerReconnection = New System.Windows.Forms.TextBox()
        Me.txtServerPort = New System.Windows.Forms.TextBox()
        Me.txtServerIP = New System.Windows.Forms.TextBox()
        Me.lblServerReconnection = New System.Windows.Forms.Label()
        Me.lblServerPort = New System.Windows.Forms.Label()
        Me.lblServerIP = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblHeader = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLicensedTo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblActivation = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRegisteredUser = New System.Windows.Forms.TextBox()
        Me.txtDaysRemaining = New System.Windows.Forms.TextBox()
        Me.txtRegistrationMessage = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.statusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUnregister
        '
        Me.btnUnregister.Location = New System.Drawing.Point(118, 138)
        Me.btnUnregister.Name = "btnUnregister"
        Me.btnUnregister.Size = New System.Drawing.Size(70, 22)
        Me.btnUnregister.TabIndex = 22
        Me.btnUnregister.Text = "Unregister"
        Me.btnUnregister.UseVisualStyleBackColor = True
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(32, 138)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(70, 22)
        Me.btnRegister.TabIndex = 20
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'txtServerReconnection
        '
        Me.txtServerReconnection.Location = New System.Drawing.Point(220, 110)
        Me.txtServerReconnection.Name = "txtServerReconnection"
        Me.txtServerReconnection.Size = New System.Drawing.Size(80, 20)
        Me.txtServerReconnection.TabIndex = 19
        Me.txtServerReconnection.Text = "10000"
        '
        'txtServerPort
        '
        Me.txtServerPort.Location = New System.Drawing.Point(220, 84)
        Me.txtServerPort.Name = "txtServerPort"
        Me.txtServerPort.ReadOnly = True
        Me.txtServerPort.Size = New System.Drawing.Size(80, 20)
        Me.txtServerPort.TabIndex = 18
        Me.txtServerPort.Text = "9001"
        '
        'txtServerIP
        '
        Me.txtServerIP.Location = New System.Drawing.Point(220, 58)
        Me.txtServerIP.Name = "txtServerIP"
        Me.txtServerIP.Size = New System.Drawing.Size(80, 20)
        Me.txtServerIP.TabIndex = 17
        Me.txtServerIP.Text = "127.0.0.1"
        '
        'lblServerReconnection
        '
        Me.lblServerReconnection.AutoSize = True
        Me.lblServerReconnection.Location = New System.Drawing.Point(29, 113)
        Me.lblServerReconnection.Name = "lblServerReconnection"
        Me.lblServerReconnection.Size = New System.Drawing.Size(168, 13)
        Me.lblServerReconnection.TabIndex = 16
        Me.lblServerReconnection.Text = "Reconnection Time (milliseconds):"
        '
        'lblServerPort
        '
        Me.lblServerPort.AutoSize = True
        Me.lblServerPort.Location = New System.Drawing.Point(29, 87)
        Me.lblServerPort.Name = "lblServerPort"
        Me.lblServerPort.Size = New System.Drawing.Size(103, 13)
        Me.lblServerPort.TabIndex = 15
        Me.lblServerPort.Text = "License Server Port:"
        '
        'lblServerIP
        '
        Me.lblServerIP.AutoSize = True
        Me.lblServerIP.Location = New System.Drawing.Point(29, 61)
        Me.lblServerIP.Name = "lblServerIP"
        Me.lblServerIP.Size = New System.Drawing.Size(94, 13)
        Me.lblServerIP.TabIndex = 14
        Me.lblServerIP.Text = "License Server IP:"
        '
        'lblInfo
        '
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.Location = New System.Drawing.Point(12, 5)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(374, 38)
        Me.lblInfo.TabIndex = 13
        Me.lblInfo.Text = "This product must be licensed with a License Server. Please provide the access in" &
    "formation to the License Manager that this product will be used with. "
        '
        'statusStrip1
        '
        Me.statusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblHeader, Me.lblLicensedTo})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 265)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(629, 22)
        Me.statusStrip1.TabIndex = 12
        Me.statusStrip1.Text = "statusStrip1"
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(73, 17)
        Me.lblHeader.Text = "Licensed To:"
        '
        'lblLicensedTo
        '
        Me.lblLicensedTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblLicensedTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblLicensedTo.Name = "lblLicensedTo"
        Me.lblLicensedTo.Size = New System.Drawing.Size(69, 17)
        Me.lblLicensedTo.Text = "NO LICENSE"
        '
        'lblActivation
        '
        Me.lblActivation.Location = New System.Drawing.Point(23, 163)
        Me.lblActivation.Name = "lblActivation"
        Me.lblActivation.Size = New System.Drawing.Size(339, 68)
        Me.lblActivation.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(336, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Registered User : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(336, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Days remaining : "
        '
        'txtRegisteredUser
        '
        Me.txtRegisteredUser.Location = New System.Drawing.Point(434, 58)
        Me.txtRegisteredUser.Name = "txtRegisteredUser"
        Me.txtRegisteredUser.Size = New System.Drawing.Size(183, 20)
        Me.txtRegisteredUser.TabIndex = 26
        '
        'txtDaysRemaining
        '
        Me.txtDaysRemaining.Location = New System.Drawing.Point(434, 84)
        Me.txtDaysRemaining.Name = "txtDaysRemaining"
        Me.txtDaysRemaining.Size = New System.Drawing.Size(80, 20)
        Me.txtDaysRemaining.TabIndex = 27
        '
        'txtRegistrationMessage
        '
        Me.txtRegistrationMessage.Location = New System.Drawing.Point(339, 140)
        Me.txtRegistrationMessage.Name = "txtRegistrationMessage"
        Me.txtRegistrationMessage.Size = New System.Drawing.Size(278, 20)
        Me.txtRegistrationMessage.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(336, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Registration message : "
        '
        'frmLicensedClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(629, 287)
        Me.Controls.Add(Me.txtRegistrationMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDaysRemaining)
        Me.Controls.Add(Me.txtRegisteredUser)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblActivation)
        Me.Controls.Add(Me.btnUnregister)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtServerReconnection)
        Me.Controls.Add(Me.txtServerPort)
        Me.Controls.Add(Me.txtServerIP)
        Me.Controls.Add(Me.lblServerReconnection)
        Me.Controls.Add(Me.lblServerPort)
        Me.Controls.Add(Me.lblServerIP)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.statusStrip1)
        Me.Name = "frmLicensedClient"
        Me.Text = "Licensed Application"
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnUnregister As System.Windows.Forms.Button
    Private WithEvents btnRegister As System.Windows.Forms.Button
    Private WithEvents txtServerReconnection As System.Windows.Forms.TextBox
    Private WithEvents txtServerPort As System.Windows.Forms.TextBox
    Private WithEvents txtServerIP As System.Windows.Forms.TextBox
    Private WithEvents lblServerReconnection As System.Windows.Forms.Label
    Private WithEvents lblServerPort As System.Windows.Forms.Label
    Private WithEvents lblServerIP As System.Windows.Forms.Label
    Private WithEvents lblInfo As System.Windows.Forms.Label
    Private WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents lblHeader As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents lblLicensedTo As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents lblActivation As System.Windows.Forms.Label
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtRegisteredUser As System.Windows.Forms.TextBox
    Private WithEvents txtDaysRemaining As System.Windows.Forms.TextBox
    Private WithEvents txtRegistrationMessage As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label

End Class
