Public Class frmRegister

    ''' <summary>
    ''' What Sub Main does once the dialog closes.
    ''' </summary>
    Public Enum Action
        QuitProgram
        RunProgram
        RunTrial
    End Enum

    ' Closing the dialog any other way than Register or Trial quits the program.
    Public NextActionToTake As Action = Action.QuitProgram

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Saves a valid pair to the registration file that CheckForRegistrationFile reads: the user
    ''' name on the first line, the activation code on the second.
    ''' </summary>
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' CheckActivationCode throws on a name with no letters, so an empty field is refused first.
        If Trim(txtUserName.Text) = "" OrElse txtActivationCode.Text = "" _
            OrElse CheckActivationCode(txtUserName.Text, txtActivationCode.Text) = False Then
            MsgBox("Invalid user name or activation code.", MsgBoxStyle.Exclamation, "Registration Failed")
            Exit Sub
        End If

        Dim StrmWtr As New IO.StreamWriter(gstrUnlockPath)
        StrmWtr.WriteLine(txtUserName.Text)
        StrmWtr.WriteLine(txtActivationCode.Text)
        StrmWtr.Close()

        gblnActivated = True
        gstrUserName = txtUserName.Text
        NextActionToTake = Action.RunProgram
        Me.Close()
    End Sub

    Private Sub btnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrial.Click
        NextActionToTake = Action.RunTrial
        Me.Close()
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        NextActionToTake = Action.QuitProgram
        Me.Close()
    End Sub

End Class
