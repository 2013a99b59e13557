''' <summary>
''' The settings that Main and AdvConfigs read and write, with AdvConfigs' designer values as
''' defaults. Main.SaveCFG writes each field as a Name=Value line and Main's Load reads them back.
''' </summary>
Public Class Configurations
    Public RegionLayout As Integer = 0
    Public GameIDLayout As Integer = 0
    Public Genrelayout As Integer = 0
    Public Langslayout As Integer = 0
    Public OutputCase As Integer = 0
    Public SpecialCharacters As String = "%SP%>%NONE%"
    Public MoveFiles As Boolean = False
    Public MoveFilesLocation As String = "%CFD%\%REGION%"
    Public SelectedFormat As String = "%NAME%"
    Public OnTop As Boolean = False
    Public ColumnsAutoResize As Boolean = False
    Public SearchSubfolders As Boolean = False
    Public PSVitaReady As Boolean = False
    Public AllowCopyNums As Boolean = False
    Public VerifyISOs As Boolean = False
    Public ColumnsOrder As String = ""
    Public FormatsProfile As New List(Of String) From {"%NAME%", "%REGION%", "%ID%", "%CRC32%", "%DIRNAME%", "%FILENAME%", "%DATE%", "%GROUP%", "%SOURCE%", "%DUMP%", "%GENRE%", "%TAG%", "%PUBLISHER%", "%LANG%", "%FORMAT%", "%VCRC32%", "%PL%", "%FW%", "", "%ID% %REGION%", "%ID% %NAME% %REGION%", "%ID% %REGION% %NAME%", "%NAME% %ID%", "%NAME% %ID% %REGION%", "%NAME% %REGION%", "%NAME% %REGION% %ID%"}
End Class
