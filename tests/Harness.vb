' Test helpers: a data folder of its own for each test, the stand-in service, the main window
' started as the program starts it, and a timer that answers the modal windows a handler opens,
' since a MessageBox or ShowDialog would otherwise block the run.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Harness
    Friend ServerData As String

    ' Points INI's paths at a new empty folder and the service at the stand-in, which serves a
    ' fresh copy of stubs/CoreServer/cores.json from ServerData.
    Function NewData() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "galrovo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        INI.SetupPath = Path.Combine(dir, "Setup.dat")
        INI.CoreListPath = Path.Combine(dir, "CoreList.dat")
        INI.GearListPath = Path.Combine(dir, "GearList.dat")
        INI.CoreListImportLogPath = Path.Combine(dir, "ImportLog.txt")
        INI.imageDir = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "pic")
        If ServerData Is Nothing Then
            ServerData = Path.Combine(dir, "cores.json")
            CoreServer.Program.Start("http://127.0.0.1:18181/", ServerData)
            INI.API_GET_CORES_URL = "http://127.0.0.1:18181/api/api_get_cores.php"
        End If
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cores.json"), ServerData, True)
        Return dir
    End Function

    ' Rewrites the served data with a later time and one more core.
    Sub PublishNewerData()
        File.WriteAllText(ServerData, File.ReadAllText(ServerData).Replace("2026/09/21 12:00:00", "2026/10/01 09:00:00").Replace(
            "  ]", ", { ""craft_core"": ""ヒドラ"", ""main_core"": ""ワーム"", ""sub_core"": ""バット"", ""is_drop_exclusive"": 0, ""base_level"": 80, ""race"": 1 } ]"))
    End Sub

    ' Shows a new main window and waits until its start-up sync has loaded the MIX formula list;
    ' windows that open meanwhile go to answer, or are answered Yes.
    Function StartMain(Optional answer As Action(Of Form) = Nothing) As Form1
        Dim f As New Form1
        Answering(Sub()
                      f.Show()
                      PumpUntil(Function() Field(f, "CoreList")(0, 0) <> "")
                  End Sub, answer)
        Return f
    End Function

    ' 作成 > ツリー作成, picking name in MixTreeCreat.
    Sub CreateTree(f As Form1, name As String)
        Answering(Sub() f.ツリー作成ToolStripMenuItem.PerformClick(),
                  Sub(d)
                      Dim pick = TryCast(d, MixTreeCreat)
                      If pick Is Nothing Then
                          d.DialogResult = DialogResult.Yes
                      Else
                          pick.cbCreatCore.Text = name
                          pick.btnCreat.PerformClick()
                      End If
                  End Sub)
    End Sub

    ' Answers a file dialog with target, and anything else with Yes.
    Function FileAnswer(target As String) As Action(Of Form)
        Return Sub(d)
                   Dim box = d.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If box Is Nothing Then
                       d.DialogResult = DialogResult.Yes
                   Else
                       box.Text = target
                       d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                   End If
               End Sub
    End Function

    ' A private field of the program's forms.
    Function Field(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

    ' Runs act; each window that opens meanwhile over the main window is handed to answer, or by
    ' default answered Yes. The main window itself is never answered.
    Sub Answering(act As Action, Optional answer As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If d.Visible AndAlso TypeOf d IsNot Form1 AndAlso seen.Add(d) Then
                                       If answer Is Nothing Then d.DialogResult = DialogResult.Yes Else answer(d)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ' Pumps messages until done() holds, for at most ten seconds.
    Sub PumpUntil(done As Func(Of Boolean))
        Dim limit As DateTime = DateTime.Now.AddSeconds(10)
        Do Until done() OrElse DateTime.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
