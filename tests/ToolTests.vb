' The windows beside the main one: needed cores, MIX calculator, equipment cores and settings.
Public Class ToolTests
    ''' <summary>
    ''' Opens the needed-cores window for the current tree and reads each row as name → "second
    ''' column/third column", then closes the window.
    ''' </summary>
    Private Function NeededCores(f As Form1) As Dictionary(Of String, String)
        f.必要コア抽出ToolStripMenuItem.PerformClick()
        Dim list = Application.OpenForms.OfType(Of NeedCoreList)().Last()
        ' Rows with an empty first cell, such as the grid's row for a new entry, are left out.
        Dim rows = list.dgvList.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Cells(0).Value IsNot Nothing)
        Dim result = rows.ToDictionary(Function(r) CStr(r.Cells(0).Value), Function(r) CStr(r.Cells(1).Value & "/" & r.Cells(2).Value))
        list.Close()
        Return result
    End Function

    <Fact>
    Sub NeededCoresCountTheTreeAndLeaveCompletedSubtrees()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        Dim before = NeededCores(f)
        ' ワーム appears twice in the ドラゴン tree: once under リザード at (3, 0) and once under ストーン at (3,
        ' 256).
        Assert.Equal("2/0", before("ワーム"))
        Assert.Equal("1/1", before("ファルコン"))
        Assert.Equal("1/1", before("バット"))
        ' The tree holds ten distinct cores in all.
        Assert.Equal(10, before.Count)
        ' ストーン completed: it and the cores under it leave the list.
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0)
        ' btnFin on ストーン at (2, 256) takes that subtree out of the count.
        f.btnFin.PerformClick()
        Dim after = NeededCores(f)
        ' Only the ワーム under リザード is left, so the first count falls from 2 to 1.
        Assert.Equal("1/0", after("ワーム"))
        ' Both of バット's counts came from under ストーン, so バット drops out entirely.
        Assert.False(after.ContainsKey("バット"))
        Assert.False(after.ContainsKey("ストーン"))
        f.Close()
    End Sub

    <Fact>
    Sub CalculatorTakesTheRecipesLevels()
        NewData()
        Dim f = StartMain()
        f.MIX計算機ToolStripMenuItem1.PerformClick()
        Dim calc = Application.OpenForms.OfType(Of MixCalculator)().Single()
        calc.cbCreatCore.Text = "ワイバーン"
        calc.btnCreat.PerformClick()
        ' リザード 45 of 70 with ファルコン 40 of 65: 42 + floor(floor((64 + 61) / 2) / 10) = 48.
        Assert.Equal({45D, 70D, 40D, 65D}, {calc.NumMainValue.Value, calc.NumMainMax.Value, calc.NumSubValue.Value, calc.NumSubMax.Value})
        Assert.Equal("48", calc.txtLevel.Text)
        Assert.Equal(Color.Yellow, calc.txtLevel.BackColor)
        f.Close()
    End Sub

    <Fact>
    Sub EquipmentCoresAreAddedDeletedAndKept()
        NewData()
        Dim f = StartMain()
        f.装備素材コアToolStripMenuItem.PerformClick()
        Dim gear = Application.OpenForms.OfType(Of GearList)().Single()
        ' Four rows are filled: 剣, a row with only ストーン in its second column, 盾 with ゴーレム, and 槍.
        For i = 1 To 4
            gear.btnAdd.PerformClick()
        Next
        gear.dgvList(0, 0).Value = "剣"
        gear.dgvList(1, 1).Value = "ストーン"
        gear.dgvList(0, 2).Value = "盾"
        gear.dgvList(1, 2).Value = "ゴーレム"
        gear.dgvList(0, 3).Value = "槍"
        ' The row with no name yet does not end the list.
        gear.btnRefrash.PerformClick()
        ' 剣 goes by its selected row, 槍 by its current cell.
        gear.dgvList.Rows(0).Selected = True
        gear.btnDelete.PerformClick()
        gear.dgvList.ClearSelection()
        ' Deleting 剣 moved every row up one place, so 槍 is now in row 2. With the selection
        ' cleared, btnDelete goes by the current cell's row.
        gear.dgvList.CurrentCell = gear.dgvList(0, 2)
        gear.btnDelete.PerformClick()
        ' btnRefrash stores the list, and reopening the window reads it back.
        gear.btnRefrash.PerformClick()
        gear.Close()
        f.装備素材コアToolStripMenuItem.PerformClick()
        gear = Application.OpenForms.OfType(Of GearList)().Single()
        ' The nameless row is now first and 盾 second.
        Assert.Equal({"", "ストーン", "盾", "ゴーレム"}, {gear.dgvList(0, 0).Value, gear.dgvList(1, 0).Value, gear.dgvList(0, 1).Value, gear.dgvList(1, 1).Value})
        Dim names = gear.dgvList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value))
        Assert.DoesNotContain("剣", names)
        Assert.DoesNotContain("槍", names)
        f.Close()
    End Sub

    ''' <summary>
    ''' Sets the floor and a fixed 1000 × 900 size in the Setup window that Answering finds, then
    ''' presses btnUpdate and closes it.
    ''' </summary>
    Private Sub ApplySettings(f As Form1, floor As Integer)
        Answering(Sub() f.設定ToolStripMenuItem.PerformClick(),
                  Sub(d)
                      Dim setup = CType(d, Setup)
                      setup.numFloor.Value = floor
                      setup.numWindowSizeX.Value = 1000
                      setup.numWindowSizeY.Value = 900
                      setup.btnUpdate.PerformClick()
                      setup.Close()
                  End Sub)
    End Sub

    <Fact>
    Sub SettingsAreWrittenAndApplied()
        NewData()
        Dim f = StartMain()
        ApplySettings(f, 7)
        Assert.Equal(7, Field(f, "fl"))
        Assert.Equal(New Size(1000, 900), f.Size)
        ' A new Setup reads back the floor that the first one wrote.
        Dim again As New Setup
        again.Show()
        Assert.Equal(7D, again.numFloor.Value)
        again.Close()
        ' A built tree keeps the depth it was built with.
        CreateTree(f, "ドラゴン")
        ' Depth 5 is applied after the tree was built with depth 7.
        ApplySettings(f, 5)
        Answering(Sub() f.btnRefrash.PerformClick())
        ' After recalculating, the root still reaches 72, the same value the default build gave in
        ' BaseLevelAboveCompletionIsRedWhateverTheDigits.
        Assert.Equal("72", Field(f, "trN")(0, 0, 9))
        f.Close()
    End Sub
End Class
