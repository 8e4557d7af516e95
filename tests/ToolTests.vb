' The windows beside the main one: needed cores, MIX calculator, equipment cores and settings.
Public Class ToolTests
    Private Function NeededCores(f As Form1) As Dictionary(Of String, String)
        f.必要コア抽出ToolStripMenuItem.PerformClick()
        Dim list = Application.OpenForms.OfType(Of NeedCoreList)().Last()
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
        Assert.Equal("2/0", before("ワーム"))
        Assert.Equal("1/1", before("ファルコン"))
        Assert.Equal("1/1", before("バット"))
        Assert.Equal(10, before.Count)
        ' ストーン completed: it and the cores under it leave the list.
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0)
        f.btnFin.PerformClick()
        Dim after = NeededCores(f)
        Assert.Equal("1/0", after("ワーム"))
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
        gear.btnAdd.PerformClick()
        gear.btnAdd.PerformClick()
        gear.dgvList(0, 0).Value = "剣"
        gear.dgvList(0, 1).Value = "盾"
        gear.dgvList(1, 1).Value = "ゴーレム"
        gear.btnRefrash.PerformClick()
        gear.dgvList.Rows(0).Selected = True
        gear.btnDelete.PerformClick()
        gear.btnRefrash.PerformClick()
        gear.Close()
        f.装備素材コアToolStripMenuItem.PerformClick()
        gear = Application.OpenForms.OfType(Of GearList)().Single()
        Assert.Equal({"盾", "ゴーレム"}, {gear.dgvList(0, 0).Value, gear.dgvList(1, 0).Value})
        Assert.DoesNotContain("剣", gear.dgvList.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
        f.Close()
    End Sub

    <Fact>
    Sub SettingsAreWrittenAndApplied()
        NewData()
        Dim f = StartMain()
        Answering(Sub() f.設定ToolStripMenuItem.PerformClick(),
                  Sub(d)
                      Dim setup = CType(d, Setup)
                      setup.numFloor.Value = 7
                      setup.numWindowSizeX.Value = 1000
                      setup.numWindowSizeY.Value = 900
                      setup.btnUpdate.PerformClick()
                      setup.Close()
                  End Sub)
        Assert.Equal(7, Field(f, "fl"))
        Assert.Equal(New Size(1000, 900), f.Size)
        Dim again As New Setup
        again.Show()
        Assert.Equal(7D, again.numFloor.Value)
        again.Close()
        f.Close()
    End Sub
End Class
