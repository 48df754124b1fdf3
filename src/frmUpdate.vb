Imports System.Windows.Forms

Public Class frmUpdate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shows the values that CheckForUpdates stored, so it must run before this form opens; the
    ''' size is displayed as text with a kB suffix.
    ''' </summary>
    Private Sub frmUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCurrentVersion.Text = Application.ProductVersion
        lblNewVersion.Text = gProgramInfo.ProgramVersion
        lblProgramSize.Text = gProgramInfo.ProgramSize & " kB"
        txtImprovements.Text = gProgramInfo.ProgramImprovements
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            ' Opens the downloads page in the default browser, then End exits so the user can
            ' install; if Start throws, a message appears and the form stays open.
            System.Diagnostics.Process.Start("http://www.vendor-site.example/downloads.aspx")
            End
        Catch
            MsgBox("Update Failed.  Please try again later.", MsgBoxStyle.Information, "Update Failed")
        End Try
    End Sub

    ''' <summary>
    ''' Closing only dismisses this form, after which Main goes on to check for the registration
    ''' file.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
