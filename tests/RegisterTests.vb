''' <summary>
''' These tests drive the registration dialog against an unlock file of their own. The constructor
''' points the global unlock path at a fresh temporary name and marks the program unregistered;
''' Dispose puts the old path back and deletes the file. Because xUnit builds a new instance for
''' each test, every test gets its own file. The theory answers the failure message box through
''' FormWatcher and checks that nothing changed. The fact checks that Trial and Quit each close the
''' dialog with their own action.
''' </summary>
Public Class RegisterTests
    Implements IDisposable

    ''' <summary>
    ''' This initializer runs before the constructor body replaces the global, so it captures the
    ''' real path.
    ''' </summary>
    Private ReadOnly mstrOldPath As String = gstrUnlockPath
    Private ReadOnly mstrUnlock As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".fbm")

    Public Sub New()
        gstrUnlockPath = mstrUnlock
        gblnActivated = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gstrUnlockPath = mstrOldPath
        ' File.Delete does nothing if the file was never written, as in the refusal cases.
        IO.File.Delete(mstrUnlock)
    End Sub

    ''' <summary>
    ''' A wrong pair, or an empty name (on which CheckActivationCode would throw), is refused with
    ''' a message; the dialog stays open, the program stays unregistered and no file is written.
    ''' </summary>
    <Theory()>
    <InlineData("Sample User", "ABCD-EFG-HIJK-LMNO-PQR")>
    <InlineData("", "ABCD-EFG-HIJK-LMNO-PQR")>
    Public Sub RegisterRefusesAWrongPairOrAnEmptyName(ByVal strName As String, ByVal strCode As String)
        Using frmR As New frmRegister
            frmR.Show()
            frmR.txtUserName.Text = strName
            frmR.txtActivationCode.Text = strCode
            Dim strCaption As String = Nothing
            ' The watcher must exist before the click, because MsgBox blocks inside PerformClick
            ' and only the watcher's timer, ticking in the message box's loop, can close it.
            Dim watcher As New FormWatcher("MessageBoxForm", Sub(f)
                                                                 strCaption = f.Text
                                                                 f.Close()
                                                             End Sub)
            frmR.btnRegister.PerformClick()
            watcher.Rethrow()

            Assert.Equal("Registration Failed", strCaption)
            Assert.True(frmR.Visible)
            Assert.Equal(frmRegister.Action.QuitProgram, frmR.NextActionToTake)
            Assert.False(gblnActivated)
            ' No file means the refusal stopped before the StreamWriter was opened.
            Assert.False(IO.File.Exists(mstrUnlock))
        End Using
    End Sub

    <Fact()>
    Public Sub TrialAndQuitCloseTheDialogWithTheirActions()
        Using frmTrial As New frmRegister
            frmTrial.Show()
            frmTrial.btnTrial.PerformClick()
            Assert.Equal(frmRegister.Action.RunTrial, frmTrial.NextActionToTake)
            Assert.False(frmTrial.Visible)
        End Using
        Using frmQuit As New frmRegister
            frmQuit.Show()
            frmQuit.btnQuit.PerformClick()
            Assert.Equal(frmRegister.Action.QuitProgram, frmQuit.NextActionToTake)
            Assert.False(frmQuit.Visible)
        End Using
        Assert.False(gblnActivated)
    End Sub

End Class
