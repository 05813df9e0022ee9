' Decides whether the program may run and exposes the outcome through read-only properties. When
' the licence data file exists, IsRegistered reads a server address, port and reconnect time from
' it and registers with a licence server through SOCClient. Otherwise the toolkit's SecurityCheck
' object validates by date against the startup folder. SecurityCheck must run before the
' properties are read, because only it and IsRegistered fill the module fields, and Client stays
' Nothing unless the file path is taken.
Option Explicit On

Imports SecureOnCloudClient
Imports UserData_NET

Public Module modSecurityCheck
    Private mCallingForm As Object
    Private mClient As SOCClient = Nothing
    Private mRegistrationMessage As String
    Private mRegisteredUser As String
    Private mDaysRemaining As Integer
    ''' <summary>
    ''' The name is relative, so File.Exists and StreamReader resolve it against the current working
    ''' directory, which need not match the Application.StartupPath used on the toolkit path.
    ''' </summary>
    Private mLicenceDataFileName As String = "LicenceData.txt"

    Public ReadOnly Property Client() As SOCClient
        Get
            Return mClient
        End Get
    End Property

    Public ReadOnly Property RegistrationMessage() As String
        Get
            Return mRegistrationMessage
        End Get
    End Property

    Public ReadOnly Property RegisteredUser() As String
        Get
            Return mRegisteredUser
        End Get
    End Property

    Public ReadOnly Property DaysRemaining() As Integer
        Get
            Return mDaysRemaining
        End Get
    End Property

    Public ReadOnly Property LicenceDataFileName() As String
        Get
            Return mLicenceDataFileName
        End Get
    End Property
     
    ''' <summary>
    ''' The result comes back only through the ByRef argument, so a caller that omits it learns the
    ''' outcome only from the message boxes and the module properties.
    ''' </summary>
    Public Sub SecurityCheck(Optional ByRef ReturnValidTrueOrFalse As Boolean = False)

        Dim bValidated As Boolean

        If System.IO.File.Exists(mLicenceDataFileName) Then
            bValidated = IsRegistered()
            If bValidated Then
                ReturnValidTrueOrFalse = True
            Else
                ReturnValidTrueOrFalse = False
                MsgBox(mRegistrationMessage, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Licence not available")
            End If
        Else
            Dim secCheck As New UserData_NET.SecurityCheck
            Try

                secCheck.AppPath = Application.StartupPath

                ' This is set before validation, so RegistrationMessage names the toolkit path
                ' even when DateIsValidated is False.
                mRegistrationMessage = "Using Toolkit security"
                bValidated = secCheck.DateIsValidated
                If bValidated Then
                    ReturnValidTrueOrFalse = True
                    mRegisteredUser = secCheck.RegisteredUser
                    mDaysRemaining = secCheck.DaysRemaining
                Else
                    ReturnValidTrueOrFalse = False
                End If

            Catch ex As Exception
                ReturnValidTrueOrFalse = False
                MsgBox(ex.ToString, MsgBoxStyle.Critical)
                ' What End does, written out so that the class library shared with 010 compiles it.
                CompilerServices.ProjectData.EndApp()
            End Try
        End If


    End Sub
    Private Function IsRegistered() As Boolean
        Dim bconnected As Boolean = False
        Dim bRegistered As Boolean = False
        Dim arrList As Array

        Dim sServerIP As String
        Dim nServerPort As Integer
        Dim ReConnectTime As Integer

        Dim strContent As String

        Using myReader As New System.IO.StreamReader(mLicenceDataFileName)

            strContent = myReader.ReadToEnd

        End Using

        ' Lines are split on carriage return only, so with CR LF endings each later field begins
        ' with a line feed, which Trim removes. A file of fewer than three lines, or with a
        ' non-numeric port or time, throws here before the Try, and the exception reaches
        ' SecurityCheck's caller.
        arrList = strContent.Split(Chr(13))

        sServerIP = arrList(0).ToString.Trim
        nServerPort = Integer.Parse(arrList(1).ToString.Trim)
        ReConnectTime = Integer.Parse(arrList(2).ToString.Trim)

        For i As Integer = 0 To UBound(arrList)
            Debug.Print(i & "   " & arrList(i).ToString.Trim)
        Next

        Debug.Print("sServerIP   " & sServerIP)
        Debug.Print("nServerPort  " & nServerPort)
        Debug.Print("reConnect timne   " & ReConnectTime)

        Try
            mClient = New SOCClient(sServerIP, nServerPort, ReConnectTime)

            bRegistered = mClient.Register()

            bconnected = mClient.bConnected
            mRegisteredUser = mClient.ClientName
            mDaysRemaining = mClient.DaysRemaining

            ' A refused registration is undone with Unregister, but the client object stays in
            ' mClient and is still returned by Client.
            If Not bRegistered Then
                mClient.Unregister()
            End If

            If bconnected Then

                If bRegistered Then
                    mRegistrationMessage = "Activation Successful. Connected To License Manager."
                Else
                    ' With the connection up but registration refused, zero or negative days left
                    ' is reported as expiry, and any positive count as a full licence pool.
                    If mClient.DaysRemaining <= 0 Then
                        mRegistrationMessage = "Activation unsuccessful. Licence has expired"
                    Else
                        mRegistrationMessage = "Activation Unsuccessful. Maximum Number Of Licenses Reached."
                    End If
                End If
            Else
                mRegistrationMessage = "Activation Unsuccessful. Failed To connect. One possible reason is that port 9001 is blocked by your firewall."
            End If

        Catch Ex As Exception
            ' After an exception, bRegistered is False unless Register had already returned True,
            ' and mRegistrationMessage keeps whatever value it held before.
            MessageBox.Show("Exception: " & Ex.Message, "License Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bRegistered

    End Function
End Module
