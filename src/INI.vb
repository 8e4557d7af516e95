Module INI

    ''' <summary>
    ''' Keep this first, because the paths below are built from it once, and reassigning it later
    ''' changes none of them.
    ''' </summary>
    Public strPath As String = Application.StartupPath
    Public SetupPath As String = strPath & "\Data\Setup.dat"
    Public CoreListPath As String = strPath & "\Data\CoreList.dat"
    Public Const API_GET_CORES_URL As String = "https://cores.example/api/api_get_cores.php"
    Public imageDir As String = strPath & "\Data\pic"
    Public GearListPath As String = strPath & "\Data\GearList.dat"
    Public UserCheckPath As String = strPath & "\Data\UserCheck.txt"
    Public CoreListImoprtLogPath As String = strPath & "\Data\ImportLog.txt"


End Module
