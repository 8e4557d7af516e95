Module INI

    ''' <summary>
    ''' Keep this first, because the paths below are built from it once, and reassigning it later
    ''' changes none of them.
    ''' </summary>
    Public strPath As String = Application.StartupPath
    Public SetupPath As String = System.IO.Path.Combine(strPath, "Data", "Setup.dat")
    Public CoreListPath As String = System.IO.Path.Combine(strPath, "Data", "CoreList.dat")
    ''' <summary>
    ''' The MIX formula service. The environment variable GALROVO_API_GET_CORES_URL, when set,
    ''' replaces this address, so that a run can point the program at a server on this machine.
    ''' </summary>
    Public API_GET_CORES_URL As String = If(Environment.GetEnvironmentVariable("GALROVO_API_GET_CORES_URL"), "https://cores.example/api/api_get_cores.php")
    Public imageDir As String = System.IO.Path.Combine(strPath, "Data", "pic")
    Public GearListPath As String = System.IO.Path.Combine(strPath, "Data", "GearList.dat")
    Public UserCheckPath As String = System.IO.Path.Combine(strPath, "Data", "UserCheck.txt")
    Public CoreListImportLogPath As String = System.IO.Path.Combine(strPath, "Data", "ImportLog.txt")


End Module
