Imports System.Reflection

Public Class UpdateTests

    ''' <summary>
    ''' With the update-site stand-in serving, Main's own checks reach the site and read its
    ''' newer version file into gProgramInfo, which frmUpdate shows.
    ''' </summary>
    <Fact()>
    Public Sub UpdateCheckReadsTheSiteVersionFileIntoTheUpdateDialog()
        ' The program's Main type is reached by its full name, and its methods through NonPublic
        ' and Static flags, because the test cannot call them directly.
        Dim typMain As Type = GetType(frmMain).Assembly.GetType("Book_Collection.Main")
        Dim bfPrivate As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        Assert.True(CBool(typMain.GetMethod("IsConnectionAvailable", bfPrivate).Invoke(Nothing, Nothing)))
        ' CheckForUpdates runs after the connection check and fills gProgramInfo, which the
        ' assertions below then read.
        Assert.True(CBool(typMain.GetMethod("CheckForUpdates", bfPrivate).Invoke(Nothing, Nothing)))

        Assert.Equal("1.1.0", gProgramInfo.ProgramVersion)
        Assert.Equal("Reports print faster. The collection opens faster.", gProgramInfo.ProgramImprovements)
        Assert.Equal("2048", gProgramInfo.ProgramSize)
        Assert.Equal("http://www.vendor-site.example/downloads.aspx", gProgramInfo.ProgramDownloadLocation)
        Using frmU As New frmUpdate
            frmU.Show()
            Assert.Equal("1.1.0", frmU.lblNewVersion.Text)
            ' The size label is the size text with " kB" appended, so "2048" shows as "2048 kB".
            Assert.Equal("2048 kB", frmU.lblProgramSize.Text)
            Assert.Equal(gProgramInfo.ProgramImprovements, frmU.txtImprovements.Text)
        End Using
    End Sub

End Class
