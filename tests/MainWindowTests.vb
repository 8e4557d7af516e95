' The main window's jobs, through its menus and buttons.
Public Class MainWindowTests
    <Fact>
    Sub StartAppliesSettingsAndLoadsRaceImages()
        NewData()
        ' BinaryWriter.Write(String) stores each value with a length prefix. The asserts below tie
        ' the first value to fl and the fifth and sixth to the window's width and height, and
        ' fifteen empty strings follow them.
        Using w As New BinaryWriter(File.Open(INI.SetupPath, FileMode.Create))
            For Each s In {"6", "0", "30", "40", "900", "800"}.Concat(Enumerable.Repeat("", 15))
                w.Write(s)
            Next
        End Using
        ' StartMain returns only after the start-up sync has filled CoreList, so the settings are
        ' already applied when the asserts run.
        Dim f = StartMain()
        Assert.Equal(6, Field(f, "fl"))
        Assert.Equal(New Size(900, 800), f.Size)
        ' Nine images are expected in the tree's image list once start-up is done.
        Assert.Equal(9, f.tvMix.ImageList.Images.Count)
        f.Close()
    End Sub

    <Fact>
    Sub TreeCreationBuildsTreeAndPanels()
        NewData()
        Dim f = StartMain()
        ' MixTreeCreat is answered with ドラゴン, and any other window that opens is answered Yes.
        CreateTree(f, "ドラゴン")
        Dim root = f.tvMix.Nodes(0)
        Assert.Equal("ドラゴン", root.Text)
        ' The recipe's main core comes first and its sub core second. A core with an EC is shown
        ' with that EC in brackets, as ワイバーン is with EC3.
        Assert.Equal({"ワイバーン(EC3)", "ゴーレム"}, root.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal({"リザード", "ファルコン(EC2)"}, root.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' A drop-only core is not expanded, and a main core below level 30 drops its pair.
        Assert.Equal(0, root.Nodes(0).Nodes(1).Nodes.Count)
        Assert.Equal("ワーム", root.Nodes(1).Nodes(0).Nodes(0).Text)
        Assert.Equal(0, root.Nodes(1).Nodes(0).Nodes(0).Nodes.Count)
        ' The check box for ゴーレム → ストーン → ワーム sits at (3, 256). The first index matches the node's
        ' depth under the root, and nodes reached through ゴーレム use slot 256 where those through
        ' ワイバーン use 0, the same pairs that trN, myText and myPanel take below.
        Assert.Equal("ワーム", Field(f, "myCheck")(3, 256).Text)
        f.Close()
    End Sub

    <Fact>
    Sub BaseLevelAboveCompletionIsRedWhateverTheDigits()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' ドラゴン: base 100, completion 72.
        Assert.Equal("72", Field(f, "trN")(0, 0, 9))
        ' 100 above 72 is chosen so that comparing the numbers as text, where "100" sorts before
        ' "72", would give the other colour.
        Assert.Equal(Color.Red, f.tvMix.Nodes(0).ForeColor)
        Assert.Equal(Color.Red, Field(f, "myText")(0, 0, 3).ForeColor)
        ' Recalculating colours the tree and the panel by the same rule.
        f.btnRefrash.PerformClick()
        Assert.Equal(Color.Red, f.tvMix.Nodes(0).ForeColor)
        Assert.Equal(Color.Red, Field(f, "myText")(0, 0, 3).ForeColor)
        f.Close()
    End Sub

    <Fact>
    Sub CompleteHidesTheSubtreeAndUncompleteShowsIt()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' Selects ストーン at (2, 256), because btnFin acts on the selected node.
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0)
        f.btnFin.PerformClick()
        ' Index 10 of ストーン's record turns "1" on completion and goes back to "0" below.
        Assert.Equal("1", Field(f, "trN")(2, 256, 10))
        Assert.Equal(Color.GreenYellow, f.tvMix.SelectedNode.BackColor)
        ' The panel of the ワーム one level under ストーン hides along with it.
        Assert.False(Field(f, "myPanel")(3, 256).Visible)
        f.btnUnFin.PerformClick()
        Assert.Equal("0", Field(f, "trN")(2, 256, 10))
        Assert.True(Field(f, "myPanel")(3, 256).Visible)
        f.Close()
    End Sub

    <Fact>
    Sub ShowScrollsToTheSelectedCoresPanel()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' After the tree is built, the panel of the ワーム under ストーン starts outside TreePanel's
        ' visible area.
        Dim panel As Panel = Field(f, "myPanel")(3, 256)
        Assert.False(f.TreePanel.ClientRectangle.Contains(panel.Bounds))
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0).Nodes(0)
        f.btnMonitor.PerformClick()
        ' IntersectsWith is enough here, because the panel only needs to come partly into view.
        Assert.True(f.TreePanel.ClientRectangle.IntersectsWith(panel.Bounds))
        f.Close()
    End Sub

    <Fact>
    Sub RecalculateTakesATypedTrainingLevel()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' Before any level is typed, the record at (2, 0) holds 39 at index 9.
        Assert.Equal("39", Field(f, "trN")(2, 0, 9))
        ' ワーム (base 32, limit 57) trained to 50 with ビートル (drop-only, base 36).
        Field(f, "myText")(3, 0, 2).Text = "50"
        ' btnRefrash takes the 50 typed at (3, 0) and carries it to index 9 at (2, 0) and to the
        ' (2, 0) panel's box 3, replacing the 39.
        f.btnRefrash.PerformClick()
        Assert.Equal("50", Field(f, "trN")(2, 0, 9))
        Assert.Equal("50", Field(f, "myText")(2, 0, 3).Text)
        ' The root's own limit is kept too.
        Field(f, "myText")(0, 0, 1).Text = "130"
        f.btnRefrash.PerformClick()
        Assert.Equal("130", Field(f, "myText")(0, 0, 1).Text)
        f.Close()
    End Sub

    ' 公式変更 on node, taking the recipe that pick chooses.
    Private Sub ChangeRecipe(f As Form1, node As TreeNode, pick As Func(Of MixChange, RadioButton))
        ' The node is selected before the click, since btnRecipe opens MixChange for the selected
        ' node.
        f.tvMix.SelectedNode = node
        Answering(Sub() f.btnRecipe.PerformClick(),
                  Sub(d)
                      ' CType throws for any window that is not MixChange, so a stray dialog fails
                      ' the test instead of being answered Yes.
                      Dim change = CType(d, MixChange)
                      pick(change).Checked = True
                      change.btnOK.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Sub RecipeChangeRebuildsOnlyTheChangedSubtree()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' ワーム at (3, 256), in the other half of the tree, is trained and completed first.
        Field(f, "myText")(3, 256, 2).Text = "40"
        ' btnRefrash stores the typed 40 as ワーム's index 8, which is checked at the end.
        f.btnRefrash.PerformClick()
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0).Nodes(0)
        ' Completing ワーム sets its index 10 to "1", so the test can later check that both of its
        ' values survive a rebuild elsewhere in the tree.
        f.btnFin.PerformClick()
        ' ワーム under リザード has no parts, its main core being below level 30; its one recipe
        ' can still be taken.
        ChangeRecipe(f, f.tvMix.Nodes(0).Nodes(0).Nodes(0).Nodes(0), Function(c) c.rb0)
        Assert.Equal({"スライム", "バット"}, f.tvMix.Nodes(0).Nodes(0).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' rb1 on ワイバーン puts グリフォン, made of ファルコン and ウルフ, where リザード was.
        ChangeRecipe(f, f.tvMix.Nodes(0).Nodes(0), Function(c) c.rb1)
        Assert.Equal("グリフォン", f.tvMix.Nodes(0).Nodes(0).Nodes(0).Text)
        Assert.Equal({"ファルコン", "ウルフ"}, f.tvMix.Nodes(0).Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' スライム went with リザード, and so did its panel.
        Assert.DoesNotContain("スライム", f.TreePanel.Controls.OfType(Of Panel)().Where(Function(p) p.Visible).Select(Function(p) p.Controls(0).Text))
        Dim trN = Field(f, "trN")
        ' The record at (3, 256) is untouched by the rebuild of ワイバーン's half: it has the same
        ' name, is still completed and is still at 40.
        Assert.Equal({"ワーム", "1", "40"}, {trN(3, 256, 0), trN(3, 256, 10), trN(3, 256, 8)})
        ' Back to リザード: its ワーム has no parts again, and the slots スライム and バット left
        ' hold nothing that 逆算 would work on, so ワーム keeps the training level it is given.
        ChangeRecipe(f, f.tvMix.Nodes(0).Nodes(0), Function(c) c.rb0)
        ' btnLevelCal works back from the target of 90 set on the root's box 3, and the message
        ' windows it opens are answered Yes.
        Field(f, "myText")(0, 0, 3).Value = 90
        Answering(Sub() f.btnLevelCal.PerformClick())
        Assert.NotEqual("0", trN(3, 0, 8))
        f.Close()
    End Sub

    <Fact>
    Sub ReverseCalculationReachesTheTargetLevel()
        NewData()
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' The untouched tree reaches 72, so a target of 90 forces btnLevelCal to raise levels
        ' further down.
        Field(f, "myText")(0, 0, 3).Value = 90
        Answering(Sub() f.btnLevelCal.PerformClick())
        ' The check is for at least 90, not exactly 90, because the result may pass the target.
        Assert.True(CInt(Field(f, "trN")(0, 0, 9)) >= 90)
        f.Close()
    End Sub

    <Fact>
    Sub SaveAsThenOpenRestoresTheTree()
        ' The save file goes in the test's own folder, which NewData returns.
        Dim file = Path.Combine(NewData(), "tree.dat")
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' A note on ワイバーン's panel at (1, 0) shows whether comments are saved with the tree.
        Field(f, "myComent")(1, 0).Text = "メモ"
        ' FileAnswer types the path into the dialog's name box and presses Save.
        Answering(Sub() f.名前を付けて保存ToolStripMenuItem.PerformClick(), FileAnswer(file))
        f.Close()
        ' A fresh window has no tree, so whatever appears next comes only from the file.
        Dim g = StartMain()
        Answering(Sub() g.開くToolStripMenuItem.PerformClick(), FileAnswer(file))
        Assert.Equal({"ワイバーン(EC3)", "ゴーレム"}, g.tvMix.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Assert.Equal("メモ", Field(g, "myComent")(1, 0).Text)
        g.Close()
    End Sub

    <Fact>
    Sub OverwriteSaveKeepsTheLaterChange()
        Dim file = Path.Combine(NewData(), "tree.dat")
        Dim f = StartMain()
        CreateTree(f, "ドラゴン")
        ' Save As comes first so the window has a path for 上書き保存 to write to, because nothing
        ' answers windows at that later click.
        Answering(Sub() f.名前を付けて保存ToolStripMenuItem.PerformClick(), FileAnswer(file))
        f.tvMix.SelectedNode = f.tvMix.Nodes(0).Nodes(1).Nodes(0)
        f.btnFin.PerformClick()
        f.上書き保存ToolStripMenuItem.PerformClick()
        f.Close()
        Dim g = StartMain()
        Answering(Sub() g.開くToolStripMenuItem.PerformClick(), FileAnswer(file))
        ' ストーン's completion, made after the first save, must be in the reopened file.
        Assert.Equal("1", Field(g, "trN")(2, 256, 10))
        Assert.Equal(Color.GreenYellow, g.tvMix.Nodes(0).Nodes(1).Nodes(0).BackColor)
        g.Close()
    End Sub

    <Fact>
    Sub HelpMessagesAndExit()
        NewData()
        Dim f = StartMain()
        Dim shown As New List(Of String)
        ' Both help items open a message window, and each window is recorded by its caption and
        ' closed with OK.
        Answering(Sub()
                      f.マニュアルToolStripMenuItem.PerformClick()
                      f.バージョンToolStripMenuItem.PerformClick()
                  End Sub, Sub(d)
                               shown.Add(d.Text)
                               d.DialogResult = DialogResult.OK
                           End Sub)
        Assert.Equal({"マニュアル", "バージョン"}, shown)
        f.終了ToolStripMenuItem.PerformClick()
        ' 終了 closes and disposes the main window, so no Close call follows.
        Assert.True(f.IsDisposed)
    End Sub
End Class
