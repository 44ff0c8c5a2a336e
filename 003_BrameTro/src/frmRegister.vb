''' <summary>
''' Runs the registration and evaluation dialog against the BrameTro web service, reading and
''' replacing the shared My.Application.oRegV record. The record carries the service's Ret/RetMsg
''' status, a RegistrationInfo (user fields, machine identifiers, start date, registered flag) and
''' version numbers. Callers can use ConnectionEstablished to fetch the stored registration, then
''' LoadRegistration to set the form's text and buttons from it. Clicking Continue submits either an
''' evaluation request or a registration code and closes the dialog with OK once the service accepts
''' it. EvalDaysLeft's -1000 result is shared by the display and submit logic to mean no evaluation
''' start date could be read.
''' </summary>
Public Class frmRegister
    Public Const EvalPeriod As Integer = 15
    ''' <summary>
    ''' Service proxy used for every remote call here; each call returns a new oRegV that replaces
    ''' the shared one.
    ''' </summary>
    Private oReg As New LanleVex.BrameTroWebService.Registration

    Public ReadOnly Property EvalDaysLeft() As Integer
        Get
            Try
                ' The Double from TotalDays is converted to Integer on return; 2.4 days left gives
                ' 2, and a start date 20 days ago gives -5.
                Return My.Application.oRegV.oReg.StartDate.AddDays(EvalPeriod).Subtract(Date.Now).TotalDays
            Catch ex As Exception
                ' Any exception while reading the start date gives this sentinel, which callers
                ' treat as no evaluation started yet.
                Return -1000
            End Try
        End Get
    End Property

    Public Function ConnectionEstablished() As Boolean
        Try
            ' Machine identifiers are written into the current record before the call, so the
            ' service receives them with the request.
            My.Application.oRegV.oReg.MACAddress = My.Application.oSupportInfo.GetMACAddress
            My.Application.oRegV.oReg.CPUID = My.Application.oSupportInfo.GetProcessorId
            My.Application.oRegV.oReg.ComputerName = My.Application.oSupportInfo.GetComputerName
            ' oRegV is replaced only if the call returns; on an exception the old record stays and
            ' the application switches to offline mode.
            My.Application.oRegV = oReg.GetBrameTroRegistration(My.Application.oRegV)
            Return True
        Catch ex As Exception
            My.Application.bWorkOffLine = True
            Return False
        End Try
    End Function

    Public Function UserInfoExists() As Boolean
        ' Both name and email must be non-blank after trimming; either one empty gives False.
        If My.Application.oRegV.oReg.UserName.Trim.Length > 0 Then
            If My.Application.oRegV.oReg.UserEmail.Trim.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Sub LoadSupportFiles()
        My.Application.oSupportInfo.LoadSupport(oReg.GetSupportFiles())
    End Sub

    Public Sub LoadRegistration()

        ' Registered needs Ret as well, so a record kept from a failed service call never shows as
        ' registered.
        If My.Application.oRegV.Ret AndAlso My.Application.oRegV.oReg.Registered Then
            lblEvalMsg.Text = ""
            btnContinue.Enabled = True
            btnBuy.Enabled = False

            txtUserName.Text = My.Application.oRegV.oReg.UserName
            txtUserEmail.Text = My.Application.oRegV.oReg.UserEmail
            txtUserCompany.Text = My.Application.oRegV.oReg.UserCompany
            txtUserPhone.Text = My.Application.oRegV.oReg.UserPhone
            txtRegistrationCode.Text = My.Application.oRegV.oReg.RegistrationCode
        Else
            btnContinue.Enabled = True
            btnBuy.Enabled = True
            ' Case order matters: exactly 1 gets the singular text, 2 or more the plural, -1000
            ' the first-time prompt, and 0 or any other negative falls to Case Else.
            Select Case EvalDaysLeft
                Case 1
                    lblEvalMsg.Text = "You have " & EvalDaysLeft & " day left in your evaluation period."
                Case Is > 1
                    lblEvalMsg.Text = "You have " & EvalDaysLeft & " days left in your evaluation period."
                Case -1000
                    lblEvalMsg.Text = "Please fill out the form for a " & EvalPeriod & " day evaluation, or purchase and enter the registration code."
                Case Else
                    ' Ret tells an expired evaluation (service answered) apart from a failed
                    ' contact, where both buttons are disabled so the user can only exit.
                    If My.Application.oRegV.Ret Then
                        lblEvalMsg.Text = "Your evaluation period has ended."
                        lblEvalInstructions.Text = "If you already have a registration code, enter it and press <Continue>." & vbCrLf & vbCrLf & _
                            "OR, Press <Buy> to purchase and receive a registration code."
                    Else
                        lblEvalMsg.Text = "A problem was encountered contacting BrameTro."
                        lblEvalInstructions.Text = "There was an interent connectivity or firewall problem encountered." & vbCrLf & vbCrLf & _
                            "Please make sure that BrameTro is allowed to connect to the internet and try again."
                        btnContinue.Enabled = False
                        btnBuy.Enabled = False
                    End If
            End Select
            txtUserName.Focus()

            ' if info is loaded put it in textboxes

            If Not IsNothing(My.Application.oRegV.oReg) Then
                txtUserName.Text = My.Application.oRegV.oReg.UserName
                txtUserCompany.Text = My.Application.oRegV.oReg.UserCompany
                txtUserEmail.Text = My.Application.oRegV.oReg.UserEmail
                txtUserPhone.Text = My.Application.oRegV.oReg.UserPhone
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets AppID before asking the service and replaces oRegV with the reply. The first version
    ''' component that differs decides the result; for example, server 2.0 against local 1.5 is
    ''' true at Major, and server 1.9 against local 2.0 is false at Major.
    ''' </summary>
    Public Function NeedsUpdate() As Boolean
        ' Check for Update
        My.Application.oRegV.AppID = 1
        My.Application.oRegV = oReg.GetVersion(My.Application.oRegV)
        If My.Application.oRegV.Ver_Major <> My.Application.Info.Version.Major Then
            Return My.Application.oRegV.Ver_Major > My.Application.Info.Version.Major
        ElseIf My.Application.oRegV.Ver_Minor <> My.Application.Info.Version.Minor Then
            Return My.Application.oRegV.Ver_Minor > My.Application.Info.Version.Minor
        ElseIf My.Application.oRegV.Ver_Build <> My.Application.Info.Version.Build Then
            Return My.Application.oRegV.Ver_Build > My.Application.Info.Version.Build
        ElseIf My.Application.oRegV.Ver_Revision > My.Application.Info.Version.Revision Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnContinueClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

        ' Name and email are checked before any service call; the first empty one gets focus and
        ' nothing is sent.
        If txtUserName.Text.Trim.Length <= 0 Then
            MsgBox("You must provide a User Name.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "User Name Required")
            txtUserName.Focus()
            Exit Sub
        End If

        If txtUserEmail.Text.Trim.Length <= 0 Then
            MsgBox("You must provide a User Email address.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "User Email Required")
            txtUserEmail.Focus()
            Exit Sub
        End If

        ' Evaluation path: days remain or no evaluation exists, and the code box is blank or still
        ' shows its placeholder. With 0 days left and a blank code this is False, and the Else
        ' branch then asks for a registration code.
        If (EvalDaysLeft > 0 Or EvalDaysLeft = -1000) And _
            (txtRegistrationCode.Text.Trim = "Leave Blank for Evaluation" Or txtRegistrationCode.Text.Trim.Length = 0) Then
            ' A RegistrationInfo is created when missing, and machine identifiers are refreshed on
            ' every evaluation request.
            If IsNothing(My.Application.oRegV.oReg) Then
                My.Application.oRegV.oReg = New LanleVex.BrameTroWebService.RegistrationInfo
            End If
            My.Application.oRegV.oReg.MACAddress = My.Application.oSupportInfo.GetMACAddress
            My.Application.oRegV.oReg.CPUID = My.Application.oSupportInfo.GetProcessorId
            My.Application.oRegV.oReg.ComputerName = My.Application.oSupportInfo.GetComputerName
                My.Application.oRegV.oReg.UserName = txtUserName.Text.Trim
                My.Application.oRegV.oReg.UserCompany = txtUserCompany.Text.Trim
                My.Application.oRegV.oReg.UserEmail = txtUserEmail.Text.Trim
                My.Application.oRegV.oReg.UserPhone = txtUserPhone.Text.Trim

            My.Application.oRegV = oReg.RegisterBrameTroEvaluation(My.Application.oRegV)
            ' On failure the service's own message is shown and the dialog stays open; setting
            ' DialogResult to OK closes a modally shown form.
            If Not My.Application.oRegV.Ret Then
                MsgBox(My.Application.oRegV.RetMsg, MsgBoxStyle.Information, "Registration Problem")
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Else
            ' Same placeholder test as above, so a placeholder-only box is not sent as a code.
            If txtRegistrationCode.Text.Trim.Length > 0 And txtRegistrationCode.Text.Trim <> "Leave Blank for Evaluation" Then
                ' Unlike the evaluation path, machine identifiers are filled only when the record
                ' is newly created; an existing record keeps its earlier values.
                If IsNothing(My.Application.oRegV.oReg) Then
                    My.Application.oRegV.oReg = New LanleVex.BrameTroWebService.RegistrationInfo
                    My.Application.oRegV.oReg.MACAddress = My.Application.oSupportInfo.GetMACAddress
                    My.Application.oRegV.oReg.CPUID = My.Application.oSupportInfo.GetProcessorId
                    My.Application.oRegV.oReg.ComputerName = My.Application.oSupportInfo.GetComputerName
                End If
                My.Application.oRegV.oReg.UserName = txtUserName.Text.Trim
                My.Application.oRegV.oReg.UserCompany = txtUserCompany.Text.Trim
                My.Application.oRegV.oReg.UserEmail = txtUserEmail.Text.Trim
                My.Application.oRegV.oReg.UserPhone = txtUserPhone.Text.Trim
                My.Application.oRegV.oReg.RegistrationCode = txtRegistrationCode.Text.Trim
                ' The reply replaces oRegV; a successful call can still return Registered False
                ' when the email and code do not match, handled below.
                My.Application.oRegV = oReg.RegisterBrameTro(My.Application.oRegV)

                If Not My.Application.oRegV.Ret Then
                    MsgBox(My.Application.oRegV.RetMsg, MsgBoxStyle.Information, "Registration Problem")
                Else
                    If My.Application.oRegV.oReg.Registered Then
                        Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Else
                        MsgBox("BrameTro was not able to register your software." & vbCrLf & vbCrLf & _
                        "Please make sure the User Email address and Registration code are exactly as they appear in your registration confirmation email.", MsgBoxStyle.Information, "Invalid Registration Information")
                    End If
                End If
            Else
                MsgBox("You must provide a valid Registration Code.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Registration Code Required")
                txtRegistrationCode.Focus()
            End If
        End If
    End Sub

    Private Sub btnExit1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit1.Click
        ' Cancel lets the caller tell an exit apart from a completed registration or evaluation.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
