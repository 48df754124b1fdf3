Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked
        ' Passes the address string to Process.Start, which hands it to the shell to open rather
        ' than running it as a program file.
        Process.Start("www.vendor.example")
    End Sub


    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myCopyrightAttribute As System.Reflection.AssemblyCopyrightAttribute = CType(myAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyCopyrightAttribute), False)(0), System.Reflection.AssemblyCopyrightAttribute)
        Me.lblCopyRight.Text = myCopyrightAttribute.Copyright
        ' ProductVersion comes from the application's assembly version attributes.
        Me.lblVersion.Text = "Version: " & Windows.Forms.Application.ProductVersion()

        ' Shows exactly one of the two labels: the registered name when activated, the evaluation
        ' notice otherwise.
        If gblnActivated = True Then
            Me.lblRegistered.Text = "Registered: " + gstrUserName
            Me.lblEvaluation.Visible = False
        Else
            Me.lblEvaluation.Visible = True
            Me.lblRegistered.Visible = False
        End If
    End Sub

End Class
