' The MIX formula list synced from the service (here the stand-in in stubs/CoreServer).
Public Class SyncTests
    Private Function Row(f As Form1, name As String) As String()
        ' CoreList is indexed as (column, row), and the scan stops at the first row whose column 0
        ' equals name.
        Dim list = Field(f, "CoreList")
        Dim i As Integer = 0
        Do Until list(0, i) = name
            i += 1
        Loop
        Return Enumerable.Range(0, 8).Select(Function(c) CStr(list(c, i))).ToArray()
    End Function

    <Fact>
    Sub StartStoresNewerRowsAndTheirTime()
        NewData()
        Dim f = StartMain()
        ' After the first sync, the import log holds the served last_updated.
        Assert.Equal("2026/09/21 12:00:00", File.ReadAllText(INI.CoreListImportLogPath).Trim())
        ' ECs a recipe lacks arrive as "0", and a drop-only flag given as "true" is stored as "1".
        Assert.Equal({"ゴーレム", "ストーン", "0", "アイアン", "0", "0", "60", "8"}, Row(f, "ゴーレム"))
        Assert.Equal("1", Row(f, "アイアン")(5))
        f.Close()
        ' PublishNewerData moves the served time later and adds ヒドラ with base level 80, and
        ' StartMain answers the update question Yes by default.
        PublishNewerData()
        f = StartMain()
        Assert.Equal("2026/10/01 09:00:00", File.ReadAllText(INI.CoreListImportLogPath).Trim())
        Assert.Equal("80", Row(f, "ヒドラ")(6))
        f.Close()
    End Sub

    <Fact>
    Sub StartUpToDateLoadsTheSavedListWithoutAsking()
        NewData()
        StartMain().Close()
        Dim asked As New List(Of Form)
        Dim f = StartMain(Sub(d) asked.Add(d))
        Assert.Empty(asked)
        Assert.Equal("100", Row(f, "ドラゴン")(6))
        f.Close()
    End Sub

    <Fact>
    Sub StartDeclinedKeepsTheSavedList()
        NewData()
        StartMain().Close()
        PublishNewerData()
        ' Declining the update leaves both the saved time and the saved list as they were.
        Dim f = StartMain(Sub(d) d.DialogResult = DialogResult.No)
        Assert.Equal("2026/09/21 12:00:00", File.ReadAllText(INI.CoreListImportLogPath).Trim())
        Assert.Equal("100", Row(f, "ドラゴン")(6))
        f.Close()
    End Sub

    <Fact>
    Sub SearchFiltersTheFormulaListByName()
        NewData()
        Dim f = StartMain()
        f.MIX公式ToolStripMenuItem.PerformClick()
        ' Last picks the window that was just opened.
        Dim window = Application.OpenForms.OfType(Of CoreList)().Last()
        Dim view As DataView = CType(Field(window, "dt"), DataTable).DefaultView
        ' The grid's row for a new entry is in the view too.
        Dim found = Function() view.Cast(Of DataRowView)().Count(Function(r) Not r.IsNew)
        ' ドラゴン by its main core, and both ワイバーン rows.
        window.txtCoreName.Text = "ワイバーン"
        ' Typing into txtCoreName filters the view at once.
        Assert.Equal(3, found())
        ' Brackets, * and % are matched as themselves.
        window.txtCoreName.Text = "[ワ*%]"
        Assert.Equal(0, found())
        window.Close()
        f.Close()
    End Sub

    <Fact>
    Sub SyncButtonBringsNewRowsIntoTheFormulaList()
        NewData()
        Dim f = StartMain()
        f.MIX公式ToolStripMenuItem.PerformClick()
        Dim window = Application.OpenForms.OfType(Of CoreList)().Single()
        Dim table As DataTable = Field(window, "dt")
        ' Fourteen rows come from the served file before anything is published.
        Assert.Equal(14, table.Rows.Count)
        PublishNewerData()
        Answering(Sub()
                      window.btnUpdate.PerformClick()
                      ' The new row arrives only while messages are pumped, so the wait runs
                      ' inside Answering.
                      PumpUntil(Function() table.Rows.Count = 15)
                  End Sub)
        ' ヒドラ is appended after the fourteen existing rows.
        Assert.Equal("ヒドラ", table.Rows(14)(0))
        Assert.Equal("2026/10/01 09:00:00", File.ReadAllText(INI.CoreListImportLogPath).Trim())
        ' Up to date now: the list stays as it is.
        Dim told As Boolean = False
        Answering(Sub()
                      window.btnUpdate.PerformClick()
                      ' When the list is up to date, btnUpdate shows a message instead of changing
                      ' the table.
                      PumpUntil(Function() told)
                  End Sub, Sub(d)
                               told = True
                               d.DialogResult = DialogResult.OK
                           End Sub)
        Assert.True(told)
        Assert.Equal(15, table.Rows.Count)
        f.Close()
    End Sub
End Class
