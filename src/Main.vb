Option Explicit On 

Imports System.Xml
''' <summary>
''' Sort orders are numbered from 1, so an unset SortType variable holds 0, which matches no named
''' member.
''' </summary>
Public Enum SortType
    Alpha = 1
    Binding = 2
    Genre = 3
    Author = 4
End Enum

Module Main

    ''' <summary>
    ''' Set by Main: True when a valid unlock file was found at startup, False when the registration
    ''' form had to be shown instead.
    ''' </summary>
    Public gblnActivated As Boolean
    Public gstrUserName As String
    ''' <summary>
    ''' CheckForRegistrationFile reads this file from beside the executable, taking its first line
    ''' as the user name and its second as the activation code.
    ''' </summary>
    Public gstrUnlockPath As String = Application.StartupPath & "\Unlock.fbm"
    ''' <summary>
    ''' CheckActivationCode inserts this text after the fourth character of the scrambled name, so
    ''' changing it changes every expected activation code.
    ''' </summary>
    Public gstrSoftwareCode As String = "FbM"
    ''' <summary>
    ''' CheckForUpdates fills this shared structure and frmUpdate reads it on load; because it is a
    ''' module field, the assignments change the single shared copy.
    ''' </summary>
    Public gProgramInfo As ProgramInfo

    <STAThread()> _
    Sub Main()
        ' AndAlso skips the update check when the site cannot be reached; the update form opens
        ' only when the remote version text differs from the running one.
        If IsConnectionAvailable() AndAlso CheckForUpdates() Then
            Dim frmU As New frmUpdate
            frmU.ShowDialog()
        End If

        ' Each path shows its main form modally, so Main returns and the application ends when
        ' that form closes; the registration form's chosen action decides whether the program
        ' quits first.
        If CheckForRegistrationFile() = False Then
            gblnActivated = False
            Dim frmR As New frmRegister
            frmR.ShowDialog()

            Select Case frmR.NextActionToTake
                Case frmRegister.Action.QuitProgram
                    End
                Case frmRegister.Action.RunProgram, frmRegister.Action.RunTrial
                    Dim frmM As New frmMain
                    frmM.ShowDialog()
            End Select
        Else
            gblnActivated = True
            Dim frmM As New frmMain
            frmM.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Any response from the site's home page counts as a connection, and any exception from
    ''' GetResponse, including an HTTP error status, gives False.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        ' Initialize the WebRequest.
        Dim uri1 As System.Uri = New Uri("http://www.vendor-site.example")
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(uri1)
        Dim response As System.Net.WebResponse
        Try
            response = request.GetResponse()
            response.Close()
            request = Nothing
            Return True
        Catch exception As Exception
            ' An error occurred while sending the request.
            request = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when the remote file loads and its version text differs from
    ''' Application.ProductVersion; any network, parse or missing-node error is caught and gives
    ''' False.
    ''' </summary>
    Private Function CheckForUpdates() As Boolean
        Try
            'Get XML file containing update information
            Dim xmlReader As XmlTextReader = New XmlTextReader("http://www.vendor-site.example/Pad_Data/Book_Manager.xml")
            ' Ignoring the DTD lets a document with a DOCTYPE load without DTD processing.
            xmlReader.DtdProcessing = DtdProcessing.Ignore
            Dim xmlDocument As XmlDocument = New XmlDocument()

            Try
                xmlDocument.Load(xmlReader)
            Finally
                ' Closing in Finally releases the reader even when Load throws.
                xmlReader.Close()
            End Try
            Dim xmlNodeList As XmlNodeList = xmlDocument.SelectNodes("/XML_DIZ_INFO/Program_Info")
            ' Fields are taken by fixed child positions, so the element order in the remote file
            ' decides which values are read here.
            Dim xmlNode As XmlNode = xmlNodeList(0)

            'Get Version Number
            gProgramInfo.ProgramVersion = xmlNode.ChildNodes(1).InnerText

            'Check Version Number
            If gProgramInfo.ProgramVersion = Application.ProductVersion Then
                ' With equal versions, the improvements, size and download location are not read
                ' and keep their earlier values.
                Return False
            End If

            'Get Improvements List
            gProgramInfo.ProgramImprovements = xmlNode.ChildNodes(11).InnerText

            'Get Program Size
            gProgramInfo.ProgramSize = xmlNode.ChildNodes(15).ChildNodes(3).InnerText

            'Get Download Location
            xmlNodeList = xmlDocument.SelectNodes("/XML_DIZ_INFO/Web_Info")
            xmlNode = xmlNodeList(0)

            ' The download location is the text of the first child of the first element under
            ' Web_Info.
            gProgramInfo.ProgramDownloadLocation = xmlNode.ChildNodes(0).ChildNodes(0).InnerText

            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only when the file exists and its two lines pass CheckActivationCode; a mismatch shows
    ''' a message, and a read error returns False silently.
    ''' </summary>
    Private Function CheckForRegistrationFile() As Boolean
        ' Checks for registration file and validates activation key.
        Dim fiFile As New IO.FileInfo(gstrUnlockPath)
        If fiFile.Exists = True Then
            'Open the file
            Try
                Dim StrmRdr As IO.StreamReader = New IO.StreamReader(gstrUnlockPath)
                'Read the file
                Dim strUserName As String = StrmRdr.ReadLine()
                ' The name is stored globally before validation, so it is set even when the code
                ' is rejected.
                gstrUserName = strUserName
                Dim strActivationCode As String = StrmRdr.ReadLine()

                ' ReadLine gives Nothing past the end of the file, so a file with no name line
                ' makes CheckActivationCode throw here, which the Catch turns into False.
                If CheckActivationCode(strUserName, strActivationCode) = True Then
                    Return True
                Else
                    MsgBox("Invalid Activation File")
                    Return False
                End If
            Catch
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the expected code from the name and compares it with the given code. The name is
    ''' stripped of spaces, then shifted and case-swapped, made exactly 15 characters long, extended
    ''' to 18 with gstrSoftwareCode, rescrambled at every third position, and finally split into
    ''' dashed groups.
    ''' </summary>
    Public Function CheckActivationCode(ByVal strUserName As String, ByVal strActivationCode As String) As Boolean
        strUserName = strUserName.Replace(" ", "")

        'Find a new string for the user name
        Dim intLoop1 As Integer
        Dim strNewUserName As String

        ' A character at or above "a" becomes uppercase shifted by twice its position and is
        ' wrapped into A–Z by steps of 26; any other character becomes lowercase and is wrapped
        ' into a–z. Example: "b" at position 1 is 98−32=66, then 66+2=68, which gives "D".
        For intLoop1 = 1 To strUserName.Length
            Dim intCharacterCode As Integer = Asc(strUserName(intLoop1 - 1))
            If intCharacterCode >= Asc("a") Then
                intCharacterCode -= Asc("a") - Asc("A")
                intCharacterCode += (intLoop1 * 2)
                ' If the new character code is outside the ascii values of the english characters alpabet
                Do Until intCharacterCode <= 90
                    intCharacterCode -= 90 - 64
                Loop
            Else
                intCharacterCode += Asc("a") - Asc("A")
                intCharacterCode += (intLoop1 * 2)
                ' If the new character code is outside the ascii values of the english characters alpabet
                Do Until intCharacterCode <= 122
                    intCharacterCode -= 122 - 96
                Loop
            End If
            strNewUserName = strNewUserName & Chr(intCharacterCode)
        Next

        If strNewUserName.Length > 15 Then
            strNewUserName = Mid(strNewUserName, 1, 15)
        ElseIf strNewUserName.Length < 15 Then
            Dim intActualLength As Integer = strNewUserName.Length
            Dim intTempLoop As Integer
            Dim intCharacterCode As Integer

            Dim intCounter As Integer

            ' Padding cycles through the stripped name from its start, shifts each character by
            ' three times the pad index and keeps its case. Example: "A" as the first pad is
            ' 65+3=68, which gives "D".
            For intTempLoop = 1 To (15 - intActualLength)
                intCharacterCode = Asc(strUserName(intCounter))
                If intCharacterCode >= Asc("a") Then
                    intCharacterCode += (intTempLoop * 3)

                    'The new character code can be outside the character codes of the values of 
                    'the lowercase english alphabet
                    Do Until intCharacterCode <= 122
                        intCharacterCode -= 122 - 96
                    Loop
                Else
                    intCharacterCode += (intTempLoop * 3)

                    'The new character code can be outside the character codes of the values of 
                    'the uppercase english alphabet
                    Do Until intCharacterCode <= 90
                        intCharacterCode -= 90 - 64
                    Loop
                End If

                strNewUserName = strNewUserName & Chr(intCharacterCode)
                intCounter += 1
                ' Wrapping the source index lets names shorter than the padding count be reused.
                If intCounter >= strUserName.Length Then intCounter = 0
            Next
        End If
        ' Inserting the three-character code after position 4 makes the string exactly 18
        ' characters long, which the loop and the dash layout below depend on.
        strNewUserName = Mid(strNewUserName, 1, 4) & gstrSoftwareCode & Mid(strNewUserName, 5)

        'Finish Scrambling string to create activation key
        Dim intCounter2 As Integer

        ' Positions 1, 4, 7, 10, 13 and 16 are case-swapped again and shifted by their position,
        ' and the Select writes each new character back in place so the length stays 18. Example:
        ' "D" at position 1 is 68+32+1=101, which gives "e".
        For intLoop1 = 1 To 18 Step 3
            intCounter2 = Asc(strNewUserName(intLoop1 - 1))

            If intCounter2 >= Asc("a") Then
                intCounter2 -= Asc("a") - Asc("A")
                intCounter2 += intLoop1

                'Make sure new character code falls within the uppercase english alphabet character codes
                Do Until intCounter2 <= 90
                    intCounter2 -= 90 - 64
                Loop

            Else
                intCounter2 += Asc("a") - Asc("A")
                intCounter2 += intLoop1

                'Make sure new character code falls within the lowercase english alphabet character codes
                Do Until intCounter2 <= 122
                    intCounter2 -= 122 - 96
                Loop
            End If

            Select Case intLoop1
                Case 1
                    strNewUserName = Chr(intCounter2) & Mid(strNewUserName, 2)
                Case 4
                    strNewUserName = Mid(strNewUserName, 1, 3) & Chr(intCounter2) & Mid(strNewUserName, 5)
                Case 7
                    strNewUserName = Mid(strNewUserName, 1, 6) & Chr(intCounter2) & Mid(strNewUserName, 8)
                Case 10
                    strNewUserName = Mid(strNewUserName, 1, 9) & Chr(intCounter2) & Mid(strNewUserName, 11)
                Case 13
                    strNewUserName = Mid(strNewUserName, 1, 12) & Chr(intCounter2) & Mid(strNewUserName, 14)
                Case 16
                    strNewUserName = Mid(strNewUserName, 1, 15) & Chr(intCounter2) & Mid(strNewUserName, 17)
            End Select
        Next

        'Put Dashes in the necessary locations
        strNewUserName = Mid(strNewUserName, 1, 4) & "-" & Mid(strNewUserName, 5, 3) & "-" & Mid(strNewUserName, 8, 4) & "-" & Mid(strNewUserName, 12, 4) & "-" & Mid(strNewUserName, 16, 3)

        ' The 18 characters were grouped 4-3-4-4-3 with dashes; the comparison is exact and
        ' case-sensitive.
        If Not strActivationCode = strNewUserName Then
            Return False
        Else
            Return True
        End If
    End Function

End Module
