Option Explicit On 

''' <summary>
''' Holds update details read from the remote file, all kept as text.
''' </summary>
Structure ProgramInfo
    Public ProgramVersion As String
    Public ProgramImprovements As String
    Public ProgramSize As String
    Public ProgramDownloadLocation As String
End Structure
