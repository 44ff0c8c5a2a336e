' Application startup gates launch on the registration form: with no connection it shows a message
' and exits, a needed update starts the updater beside the executable and exits, and otherwise
' support files load once registration holds. oRegV's Ret flag and oReg.Registered decide whether
' the registration dialog must be accepted first, and cancelling that dialog exits.
Namespace My
Partial Friend Class MyApplication
    ''' <summary>
    ''' Application-wide objects kept on My.Application for other code to reach.
    ''' </summary>
    Public oSupportInfo As New LanleVex.SupportInfo
    Public oRegV As New LanleVex.BrameTroWebService.RegistrationVehicle
    Public bWorkOffLine As Boolean = False

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Dim frm As New frmRegister

        ' A fresh RegistrationInfo is assigned before Registered is tested below.
        Me.oRegV.oReg = New LanleVex.BrameTroWebService.RegistrationInfo

        If frm.ConnectionEstablished = True Then
            If frm.NeedsUpdate Then
                System.Diagnostics.Process.Start(System.IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath) & "\BrameTroUpdater.exe")
                e.Cancel = True
                ' Environment.Exit ends the process at once with exit code 1, so nothing after the
                ' If runs on this path.
                Environment.Exit(1)
            ElseIf Me.oRegV.Ret = True Then
                If Me.oRegV.oReg.Registered Then
                    frm.LoadSupportFiles()
                Else
                    frm.LoadRegistration()
                    If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        e.Cancel = True
                        Environment.Exit(1)
                    Else
                        frm.LoadSupportFiles()
                    End If
                End If
            Else
                frm.LoadRegistration()
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    e.Cancel = True
                    Environment.Exit(1)
                Else
                    frm.LoadSupportFiles()
                End If
            End If
        Else
            MsgBox("There was an interent connectivity or firewall problem encountered." & vbCrLf & vbCrLf & "Please make sure that BrameTro is allowed to connect to the internet and try again.", MsgBoxStyle.Information, "Internet Connectivity Problem")
            e.Cancel = True
            Environment.Exit(1)
        End If

        ' Reached only after support files were loaded.
        frm.Close()
        frm = Nothing
    End Sub

    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' A second launch brings the running instance forward instead of starting another.
        e.BringToForeground = True
    End Sub
End Class
End Namespace
