' A Windows Forms licence client that obtains, shows and releases a licence through a SOCClient
' kept in mClient. On load it runs SecurityCheck and, if that passes, fills the fields and text
' boxes from the licence values, reusing Client only when the licence data file exists. The
' Register button releases any current client and builds a new one from the server address, port
' and reconnection delay boxes, then reports one of three outcomes. The Unregister button and
' closing the form both release the client.
Imports System.Drawing
Imports System.IO
Imports SecureOnCloudClient

Public Class frmLicensedClient
    Private mClient As SOCClient

    Private mRegistrationMessage As String
    Private mRegisteredUser As String
    Private mDaysRemaining As Integer
    Private mLicenceDataFileName As String
  
    Private Sub frmLicensedClient_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim bResult As Boolean = False
        ' SecurityCheck fills bResult by reference, and a False result makes End stop the program
        ' before any field is set.
        SecurityCheck(bResult)
        If (Not bResult) Then
            End
        End If

        mRegisteredUser = RegisteredUser
        mDaysRemaining = DaysRemaining
        mRegistrationMessage = RegistrationMessage
        mLicenceDataFileName = LicenceDataFileName
        ' Without the licence data file, mClient stays Nothing, so closing the form and Unregister
        ' skip the client call.
        If (File.Exists(mLicenceDataFileName)) Then
            mClient = Client
        End If

        txtRegisteredUser.Text = mRegisteredUser
        ' The Integer is turned into its text form by implicit conversion.
        txtDaysRemaining.Text = mDaysRemaining
        txtRegistrationMessage.Text = mRegistrationMessage
    End Sub

    Private Sub frmLicensedClient_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The client is released on close only when the licence file exists, and an exception here
        ' ends the program instead of letting the close go on.
        If (File.Exists(mLicenceDataFileName)) Then
            Try
                If (Not mClient Is Nothing) Then
                    mClient.Unregister()
                    MsgBox("frmLicensedClient_FormClosing. Unregister Succesful.", MsgBoxStyle.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("FormClosing event. Exception: " + ex.Message, "License Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
    End Sub

    Private Sub btnRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnRegister.Click
        Dim bInitialized As Boolean = False
        Dim bRegistered As Boolean = False

        Try
            ' Releasing the old client first stops two clients from holding licences; the success
            ' label it sets is replaced below.
            Unregister()

            Dim strServerIP As String = txtServerIP.Text
            ' Non-numeric text makes Parse throw, and the Catch shows the message with the old
            ' client already released.
            Dim iServerPort As Integer = Integer.Parse(txtServerPort.Text)
            Dim iServerReconnectionMilliseconds As Integer = Integer.Parse(txtServerReconnection.Text)

            mClient = New SOCClient(strServerIP, iServerPort, iServerReconnectionMilliseconds)
            bRegistered = mClient.Register()
            ' The three outcomes are: connected and registered shows green, connected but refused
            ' shows the licence limit, and not connected shows the firewall hint.
            bInitialized = mClient.bConnected
            If (Not bRegistered) Then
                mClient.Unregister()
            End If
            If (bInitialized) Then
                If (bRegistered) Then
                    lblActivation.Text = "Activation Succesful. Connected To License Manager."
                    lblActivation.ForeColor = Color.Green
                    lblLicensedTo.Text = mClient.ClientName
                Else
                    lblActivation.Text = "Activation Unsuccesful. Maximum Number Of Licenses Reached."
                    lblActivation.ForeColor = Color.Red
                    lblLicensedTo.Text = "NO LICENSE"
                End If
            Else
                lblActivation.Text = "Activation Unsuccesful. Failed To connect. One possible reason is that port 9001 is blocked by your firewall."
                lblActivation.ForeColor = Color.Red
                lblLicensedTo.Text = "NO LICENSE"
            End If

        Catch ex As Exception
            MessageBox.Show("Exception: " + ex.Message, "License Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub btnUnregister_Click(sender As System.Object, e As System.EventArgs) Handles btnUnregister.Click
        Unregister()
    End Sub

    ''' <summary>
    ''' With no client it still reports success, since nothing needs releasing.
    ''' </summary>
    Private Sub Unregister()
        Try
            If (Not mClient Is Nothing) Then
                mClient.Unregister()
            End If
            lblActivation.Text = "Unregister Succesful."
            lblActivation.ForeColor = Color.Green
        Catch ex As Exception
            lblActivation.Text = "Failed to Unregister."
            lblActivation.ForeColor = Color.Red
            MessageBox.Show("Exception: " + ex.Message, "License Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
