' Builds and edits a binary mix tree of cores, where each core is made from a main core and a sub
' core named in a recipe list fetched from a web API and cached in a binary file. Tree data lives
' in trN, addressed by level and slot: the children of slot Y at level L sit at slots Y and Y +
' 2^(fl − L − 1). tr holds the TreeView node for the same slot, and the my* arrays hold its edit
' panel. Building or opening a tree fills trN, then LevelRefrash computes completion levels
' bottom-up, TreeViewPreview draws the TreeView, TreeWriteAdd creates the panels, and TreePosition
' lays them out while hiding the subtrees under completed cores. Panel edits flow back through
' LevelImport and CommentImport before each recompute or save. Recipes are saved as one flat
' sequence of strings covering all of trN.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Net.Http
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Public Class Form1
    ''' <summary>
    ''' Settings values by position, read by SetupImport: entry 0 is the tree depth, 1 is "1" for a
    ''' maximized window, 2 and 3 are the window location and 4 and 5 its size.
    ''' </summary>
    Private SetData(20) As String
    ''' <summary>
    ''' Recipe list held column by column. In row r, column 0 is the crafted core's name, columns 1
    ''' to 4 are its main core, main EC, sub core and sub EC, 5 is the drop-only flag ("0" or "1"),
    ''' 6 is the base level and 7 is the race, which is also used as an image index. Every scan
    ''' stops at the first row whose name is empty.
    ''' </summary>
    Private CoreList(10, 10000) As String
    ''' <summary>
    ''' Recipe file used by open, save-as and overwrite save; overwrite save refuses while it is
    ''' empty.
    ''' </summary>
    Private RecipePath As String = ""
    ''' <summary>
    ''' Row cursor shared by the CoreList scans in MixRootCreat and btnRecipe_Click; each scan
    ''' resets it to 0 before starting.
    ''' </summary>
    Private Cnt As Integer
    ''' <summary>
    ''' Name of the core to build the tree for. It is cleared before the creation dialog opens and
    ''' read after it closes, so an empty value means nothing was chosen.
    ''' </summary>
    Public CreatCoreName As String = ""
    ''' <summary>
    ''' Names of the selected core and of its left and right children, handed to the recipe change
    ''' dialog and read back after it closes.
    ''' </summary>
    Public ChangeCoreName() As String = {"", "", ""}
    ''' <summary>
    ''' Number of tree levels; SetupImport replaces it from the settings file until a tree is built.
    ''' </summary>
    Private fl As Integer = 9
    Private ImageList As ImageList
    ''' <summary>
    ''' TreeView node for each (level, slot). The bounds are evaluated from fl's initial value when
    ''' the form is constructed, so later changes to fl do not resize this array.
    ''' </summary>
    Private tr(fl, 2000) As TreeNode
    ''' <summary>
    ''' Per-slot core data stored as strings: 0 name, 1 main core, 2 main EC, 3 sub core, 4 sub EC,
    ''' 5 drop-only flag, 6 base level, 7 limit level, 8 training level, 9 completion level, 10
    ''' completed flag, 11 EC inherited from the parent's recipe, 12 gender index, 13 comment, 14
    ''' race/image index. Numbers are converted on each use, and an unset entry is Nothing, which
    ''' compares equal to "".
    ''' </summary>
    Private trN(fl, 2000, 20) As String
    ''' <summary>
    ''' When nonzero, TreeViewPreview prefixes each node label with its level and slot, such as
    ''' "2-128:".
    ''' </summary>
    Private TEST As Integer = 0
    ''' <summary>
    ''' Set to 1 while btnLevelCal_Click writes training values, so that NumericUpDown_ValueChanged
    ''' skips its full recompute on each of those writes.
    ''' </summary>
    Private CreatLevelCalFlag As Integer = 0
    ''' <summary>
    ''' Recipe rows from the web API, with the same eight columns in the same order as CoreList.
    ''' CoreListExport writes this table to the file that CoreListImport reads.
    ''' </summary>
    Private dt As DataTable = New DataTable
    ''' <summary>
    ''' Needed-core list filled by TreePosition_CoreList: row 0 holds names, row 1 counts and row 2
    ''' drop-only flags. It keeps at most 100 entries, and its last column stays empty as the end
    ''' marker.
    ''' </summary>
    Public creatList(2, 100) As String
    ''' <summary>
    ''' Becomes 1 after a tree is built or opened. From then on both actions refuse, and SetupImport
    ''' no longer changes fl, because every slot index depends on fl.
    ''' </summary>
    Private CreatFlag As Integer = 0
    ''' <summary>
    ''' Tree and panel colors, in order: normal and control backgrounds, drop-only, completed, red
    ''' text for a completion level below the base level, normal text, and the highlight for a limit
    ''' level that is not base + 25.
    ''' </summary>
    Private colorNormal As Color = Color.Transparent
    Private colorControl As Color = Color.White
    Private colorDrop As Color = Color.Yellow
    Private colorCreat As Color = Color.GreenYellow
    Private colorLowlv As Color = Color.Red
    Private colorNmllv As Color = Color.Black
    Private colorMaxlv As Color = Color.Aqua
    ''' <summary>
    ''' Minimum base level a main core needs for MixRootCreat to expand it; below this level both
    ''' child slots of that parent stay blank.
    ''' </summary>
    Private CreatLowLevel As Integer = 30
    ''' <summary>
    ''' Highest base level that TreePosition_CoreList lists; drop-only cores are listed at any
    ''' level.
    ''' </summary>
    Private ListLowLevel As Integer = 120
    ''' <summary>
    ''' Edit panels and their controls, indexed like trN by (level, slot); TreeAreaCreat builds one
    ''' set for each tree node.
    ''' </summary>
    Private myPanel(12, 1200) As Panel
    Private myCheck(12, 1200) As CheckBox
    Private myLabel(12, 1200, 4) As Label
    ''' <summary>
    ''' In myLabel and myText, last-dimension indexes 0 to 3 are the base, limit, training and
    ''' completion level boxes.
    ''' </summary>
    Private myText(12, 1200, 4) As NumericUpDown
    ''' <summary>
    ''' Indexes 0 to 2 are unknown, male and female, matching trN field 12 and Gender.
    ''' </summary>
    Private myRadio(12, 1200, 3) As RadioButton
    Private myComent(12, 1200) As TextBox
    ''' <summary>
    ''' Gender labels for tooltips, indexed by trN field 12.
    ''' </summary>
    Private Gender() As String = {"?", "♂(オス)", "♀(メス)"}

    '('20230427
    '初期化、通常コア作成
    Private Sub Initial()
        ' Clearing both arrays drops the previous tree's nodes and data before MixRootCreat fills
        ' them again.
        Array.Clear(tr, 0, tr.Length)
        Array.Clear(trN, 0, trN.Length)

        ' Visits every slot of levels 1 to fl − 1 two at a time, left child then right child, in
        ' the same order MixRootCreat fills them; with fl = 9, level 1 visits slots 0 and 256.
        For templvl = 1 To fl - 1
            Dim stepValue As Integer = 2 ^ (fl - templvl)
            Dim maindata As Integer = 0

            For subdata As Double = 0 To (2 ^ (templvl - 1)) - 1
                Try
                    'EraseEventHandler
                    If trN(templvl, maindata, 0) <> "" Then
                        RemoveHandler myText(templvl, maindata, 1).ValueChanged, AddressOf NumericUpDown_ValueChanged
                        RemoveHandler myText(templvl, maindata, 2).ValueChanged, AddressOf NumericUpDown_ValueChanged
                    End If
                    maindata = maindata + stepValue
                    If trN(templvl, maindata, 0) <> "" Then
                        RemoveHandler myText(templvl, maindata, 1).ValueChanged, AddressOf NumericUpDown_ValueChanged
                        RemoveHandler myText(templvl, maindata, 2).ValueChanged, AddressOf NumericUpDown_ValueChanged
                    End If
                    maindata = maindata + stepValue
                Catch ex As Exception

                End Try

            Next
        Next
    End Sub

    '('20230624
    '各読み込み
    Private Sub SetupImport()
        Try
            Dim Setuppath As String = INI.SetupPath
            If File.Exists(Setuppath) Then
                ' Reads exactly 21 length-prefixed strings. A shorter file throws at the end of
                ' the stream, and the Catch then leaves every setting unchanged.
                Using r As New BinaryReader(File.Open(Setuppath, FileMode.Open))
                    For rowcnt As Integer = 0 To SetData.GetLength(0) - 1
                        SetData(rowcnt) = r.ReadString
                    Next
                End Using
                ' Values are converted implicitly. A bad value throws into the empty Catch,
                ' keeping whatever was already applied. A built tree keeps the depth it was built
                ' with, and tr and trN hold no deeper level than 9.
                If CreatFlag = 0 And CInt(SetData(0)) <= tr.GetUpperBound(0) Then fl = SetData(0)
                ' A value of "1" maximizes the window; any other value restores the saved location
                ' and size from entries 2 to 5.
                If SetData(1) = "1" Then
                    Me.WindowState = FormWindowState.Maximized
                Else
                    Me.Location = New Point(SetData(2), SetData(3))
                    Me.Size = New Size(SetData(4), SetData(5))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    '('20230709
    '基礎コアリストの書き出し
    Private Sub CoreListExport(Optional dbLastUpdateStr As String = "")
        ' Uses the same bounds as CoreList, so CoreListImport reads the written file back in the
        ' same order, 11 × 10001 strings.
        Dim etData(10, 10000) As String
        ' ① dt から etData に書き出し
        For row As Integer = 0 To dt.Rows.Count - 1
            ' Rows beyond the array's capacity are dropped.
            If row >= 10000 Then Exit For
            Dim dr As DataRow = dt.Rows(row)
            ' A deleted row keeps its index, so that position is written as empty strings.
            If dr.RowState = DataRowState.Deleted Then Continue For
            For col As Integer = 0 To 7
                ' Only the eight recipe columns are copied, so columns 8 to 10 are written empty.
                ' DBNull cells, which come from JSON fields missing in the API data, become "".
                etData(col, row) = If(dr(col) Is DBNull.Value, "", dr(col).ToString())
            Next
        Next
        ' ② etData を fileName に書き出し
        Try
            ' Writes in column-major order, one length-prefixed string per cell, matching the
            ' nested loops in CoreListImport.
            Using w As New BinaryWriter(File.Open(INI.CoreListPath, FileMode.Create))
                For col As Integer = 0 To etData.GetLength(0) - 1
                    For row As Integer = 0 To etData.GetLength(1) - 1
                        ' BinaryWriter.Write(String) rejects Nothing, so unset cells are written
                        ' as "".
                        If String.IsNullOrEmpty(etData(col, row)) Then
                            w.Write("")
                        Else
                            w.Write(etData(col, row))
                        End If
                    Next
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show("DATファイルの書き出しに失敗しました: " & ex.Message)
            ' Returning here leaves the log untouched, so the next start still sends the older
            ' timestamp to the API.
            Return
        End Try

        ' ③ ログ日時を更新（API日付があればそれ、なければ現在日時）
        Dim logStr As String = If(Not String.IsNullOrWhiteSpace(dbLastUpdateStr),
                              dbLastUpdateStr,
                              Date.Now.ToString("yyyy/MM/dd HH:mm:ss"))
        Try
            ' CoreListAPIImport sends this text back as last_update on the next start.
            File.WriteAllText(INI.CoreListImportLogPath, logStr, System.Text.Encoding.UTF8)
        Catch ex As Exception
            MessageBox.Show("ログ書き出しに失敗しました。")
        End Try
    End Sub

    '('20230709
    '基礎コアリストの読み込み
    Private Sub CoreListImport()
        Try
            If File.Exists(INI.CoreListPath) Then
                ' Reads in the order CoreListExport writes. Once the stream ends, the remaining
                ' cells are set to "", so a short file yields empty rows instead of an error.
                Using R As New BinaryReader(File.Open(INI.CoreListPath, FileMode.Open))
                    For col As Integer = 0 To CoreList.GetLength(0) - 1
                        For row As Integer = 0 To CoreList.GetLength(1) - 1
                            If R.BaseStream.Position < R.BaseStream.Length Then
                                CoreList(col, row) = R.ReadString
                            Else
                                CoreList(col, row) = ""
                            End If
                        Next
                    Next
                End Using
            End If
        Catch ex As Exception
            ' A read error keeps the cells already filled and shows the message.
            MessageBox.Show("DATファイルの読み込みに失敗しました: " & ex.Message)
        End Try
    End Sub

    '('20230714
    '子ノードの要素を取り出すための関数
    Private Function GetAllNodes(ByVal Nodes As TreeNodeCollection) As List(Of TreeNode)
        Try
            ' Returns nodes in pre-order: each node is followed by all its descendants before its
            ' next sibling. Every depth-and-slot walk in this form relies on this order. Collapsed
            ' nodes are included, because the walk uses Nodes and not what is displayed.
            Dim l As New List(Of TreeNode)
            For Each Node As TreeNode In Nodes
                l.Add(Node)
                If Node.GetNodeCount(False) > 0 Then
                    l.AddRange(GetAllNodes(Node.Nodes))
                End If
            Next
            Return l
        Catch ex As Exception
        End Try
    End Function

    '('20230714
    '文字を数えるための関数
    Public Shared Function CountChar(ByVal s As String, ByVal c As Char) As Integer
        '空の時は、0を返す
        Try
            ' Counts by removing every c and measuring the length lost; for example, "A\B\C" with
            ' "\" gives 5 − 3 = 2. Callers pass FullPath to get a node's depth, and a Nothing
            ' string throws and returns 0.
            Return s.Length - s.Replace(c.ToString, "").Length
        Catch ex As Exception
            '例外が発生したときは、0を返す
            Return 0
        End Try
    End Function

    '('20230714
    '画像リサイズのための関数
    Public Function createThumbnail(image As Image, w As Integer, h As Integer) As Image
        ' 画像の作成
        Dim thumbnail As New Bitmap(w, h)
        ' グラフィックの作成
        Dim g As Graphics = Graphics.FromImage(thumbnail)

        ' キャンパスを白で塗りつぶす
        g.FillRectangle(Brushes.White, 0, 0, w, h)

        ' 元の画像のアスペクト比を計算
        Dim ws As Double = w / image.Width
        ' Each ratio fits one side of the box, and taking the smaller one keeps the whole image
        ' inside w × h. A 200 × 100 image in a 64 × 64 box gives ws = 0.32 and hs = 0.64, so sc =
        ' 0.32; the image is drawn at 64 × 32 and placed at (0, 16) on the white canvas.
        Dim hs As Double = h / image.Height
        ' アスペクト比を維持するように整形
        ' 画像全体が収まるように小さい方を採用
        Dim sc As Double = Math.Min(ws, hs)

        ' リサイズ後のサイズを計算
        Dim wi As Integer = CType(image.Width * sc, Integer)
        ' The returned Bitmap is new; the caller owns it and the source image is not disposed
        ' here.
        Dim he As Integer = CType(image.Height * sc, Integer)

        ' 指定された座標から描画
        g.DrawImage(image, (w - wi) \ 2, (h - he) \ 2, wi, he)

        ' リソースの解放
        g.Dispose()

        ' 作成されたサムネイル画像を返す
        Return thumbnail
    End Function

    '('20230716
    'ツリーのルート生成
    Private Sub MixRootCreat()
        Try
            ' Fills trN only, apart from tr(0, 0); TreeViewPreview later clears the TreeView and
            ' adds all the nodes.
            tvMix.Nodes.Clear()
            Cnt = 0

            'ルート生成
            Do Until Me.CoreList(0, Cnt) = ""
                ' The root takes the first recipe row whose crafted name matches. If no row
                ' matches, the loop ends at the first empty name and the root slot stays empty.
                If Me.CoreList(0, Cnt) = CreatCoreName Then     'CSVリストと合致
                    tr(0, 0) = tvMix.Nodes.Add(Me.CoreList(0, Cnt)) 'タグにCore名を登録
                    trN(0, 0, 0) = Me.CoreList(0, Cnt)          'Core名登録
                    trN(0, 0, 1) = Me.CoreList(1, Cnt)          'Core名登録
                    trN(0, 0, 2) = Me.CoreList(2, Cnt)          'Core名登録
                    trN(0, 0, 3) = Me.CoreList(3, Cnt)          'Core名登録
                    trN(0, 0, 4) = Me.CoreList(4, Cnt)          'Core名登録
                    trN(0, 0, 5) = Me.CoreList(5, Cnt)          'Core名登録
                    trN(0, 0, 6) = Me.CoreList(6, Cnt)          'Core名登録
                    ' The limit level starts at base level + 25 and is stored as text.
                    trN(0, 0, 7) = CDbl(Me.CoreList(6, Cnt)) + 25           '限界レベル
                    trN(0, 0, 8) = 0                            '育成レベル
                    trN(0, 0, 9) = 0                            '完成レベル
                    trN(0, 0, 10) = 0                           '完成確認
                    trN(0, 0, 11) = 0                           '継承EC原料
                    trN(0, 0, 12) = 0                           '性別
                    trN(0, 0, 13) = ""                          'コメント
                    ' The race in column 7 becomes the image index that TreeViewPreview uses.
                    trN(0, 0, 14) = Me.CoreList(7, Cnt)
                    Exit Do                                     'ループ終了
                End If
                Cnt = Cnt + 1                                   'カウントインクリメント
            Loop

            '2段目以降作成-------------------------------------------------------------------
            For templvl = 1 To fl - 1                           '上から(2^templvl)段分(1からフロアの数-1まで)
                Dim stepValue As Integer = 2 ^ (fl - templvl)      '飛ばす段数の変数(フロアの数-段数)
                Dim maindata As Integer = 0                     '各段の何段目か

                Dim subv As Integer = 2 ^ (fl - templvl + 1)    '前の段から子を算出する変数
                Dim odata As Integer = 0                        '上需要数

                For subdata As Double = 0 To (2 ^ (templvl - 1)) - 1
                    ' Only existing parents that are not drop-only get children; both child slots
                    ' of a drop-only or empty parent are blanked in the Else branch.
                    If trN(templvl - 1, odata, 0) <> "" And trN(templvl - 1, odata, 5) = "0" Then
                        Dim CorePreSearch As Integer = 1
                        Dim CoreSearch As Integer = 1
                        Cnt = 0
                        Do Until Me.CoreList(0, Cnt) = ""
                            ' Looks up the main core's own recipe row. If it has none, CoreSearch
                            ' stays 1 and the left slot is blanked, but the right child is still
                            ' looked up.
                            If Me.CoreList(0, Cnt) = trN(templvl - 1, odata, 1) Then   'CSVリストと合致
                                CoreSearch = 0
                                ' If the main core's base level is below CreatLowLevel, the left
                                ' slot is blanked and CorePreSearch = 0 blanks the right slot too,
                                ' so the parent gets no children.
                                If CDbl(Me.CoreList(6, Cnt)) >= CreatLowLevel Then
                                    trN(templvl, maindata, 0) = Me.CoreList(0, Cnt)      'Core名登録
                                    trN(templvl, maindata, 1) = Me.CoreList(1, Cnt)      'Core名登録
                                    trN(templvl, maindata, 2) = Me.CoreList(2, Cnt)      'Core名登録
                                    trN(templvl, maindata, 3) = Me.CoreList(3, Cnt)      'Core名登録
                                    trN(templvl, maindata, 4) = Me.CoreList(4, Cnt)      'Core名登録
                                    trN(templvl, maindata, 5) = Me.CoreList(5, Cnt)      'Core名登録
                                    trN(templvl, maindata, 6) = Me.CoreList(6, Cnt)      'Core名登録
                                    trN(templvl, maindata, 7) = CDbl(Me.CoreList(6, Cnt)) + 25   '限界レベル
                                    trN(templvl, maindata, 8) = 0                        '育成レベル
                                    trN(templvl, maindata, 9) = 0                        '完成レベル
                                    trN(templvl, maindata, 10) = 0                       '完成確認
                                    ' The left child inherits the parent's main EC; the right
                                    ' child inherits the sub EC (field 4).
                                    trN(templvl, maindata, 11) = trN(templvl - 1, odata, 2) '継承EC原料
                                    trN(templvl, maindata, 12) = 0                       '性別
                                    trN(templvl, maindata, 13) = ""                      'コメント
                                    trN(templvl, maindata, 14) = Me.CoreList(7, Cnt)
                                Else
                                    trN(templvl, maindata, 0) = ""
                                    CorePreSearch = 0
                                End If
                                Exit Do
                            End If
                            Cnt = Cnt + 1              'カウントインクリメント
                        Loop
                        If CoreSearch <> 0 Then             '合致なしならブランクに
                            trN(templvl, maindata, 0) = ""
                        End If
                        ' Moves to the right child's slot.
                        maindata = maindata + stepValue

                        CoreSearch = 1
                        If CorePreSearch <> 0 Then             '子コアが作成出来なければブランクに
                            Cnt = 0
                            Do Until Me.CoreList(0, Cnt) = ""
                                If Me.CoreList(0, Cnt) = trN(templvl - 1, odata, 3) Then   'CSVリストと合致
                                    CoreSearch = 0
                                    trN(templvl, maindata, 0) = Me.CoreList(0, Cnt)      'Core名登録
                                    trN(templvl, maindata, 1) = Me.CoreList(1, Cnt)      'Core名登録
                                    trN(templvl, maindata, 2) = Me.CoreList(2, Cnt)      'Core名登録
                                    trN(templvl, maindata, 3) = Me.CoreList(3, Cnt)      'Core名登録
                                    trN(templvl, maindata, 4) = Me.CoreList(4, Cnt)      'Core名登録
                                    trN(templvl, maindata, 5) = Me.CoreList(5, Cnt)      'Core名登録
                                    trN(templvl, maindata, 6) = Me.CoreList(6, Cnt)      'Core名登録
                                    trN(templvl, maindata, 7) = CDbl(Me.CoreList(6, Cnt)) + 25   '限界レベル
                                    trN(templvl, maindata, 8) = 0                        '育成レベル
                                    trN(templvl, maindata, 9) = 0                        '完成レベル
                                    trN(templvl, maindata, 10) = 0                       '完成確認
                                    trN(templvl, maindata, 11) = trN(templvl - 1, odata, 4)  '継承EC原料
                                    trN(templvl, maindata, 12) = 0                       '性別
                                    trN(templvl, maindata, 13) = ""                      'コメント
                                    trN(templvl, maindata, 14) = Me.CoreList(7, Cnt)
                                    Exit Do
                                End If
                                Cnt = Cnt + 1              'カウントインクリメント
                            Loop
                        End If
                        If CoreSearch <> 0 Then
                            trN(templvl, maindata, 0) = ""        'CSVリストと合致しない場合ブランク
                        End If
                        ' Moves to the next parent's left child slot, two child steps after the
                        ' current one.
                        maindata = maindata + stepValue
                    Else
                        trN(templvl, maindata, 0) = ""      'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue
                        trN(templvl, maindata, 0) = ""      'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue
                    End If
                    ' Parent slots on the previous level are subv = 2 × stepValue apart.
                    odata = odata + subv
                Next
            Next
        Catch ex As Exception
            ' An error shows the full exception text and stops filling, which leaves later slots
            ' as they were.
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230716
    'プレビュー作成
    Private Sub TreeViewPreview()
        Try
            '読み込み
            '親登録-------------------------------------------------------------------
            tvMix.Nodes.Clear()
            ' Rebuilds every TreeNode from trN and replaces the references in tr; node references
            ' held from before this call no longer belong to the TreeView.
            tr(0, 0) = tvMix.Nodes.Add(trN(0, 0, 0))            'タグにCore名を登録
            ' The tooltip shows the completion level, training level and gender, and field 12 is
            ' converted to an index into Gender.
            tr(0, 0).ToolTipText = trN(0, 0, 0) & "_完成Lv:" & trN(0, 0, 9) & "(育成Lv:" & trN(0, 0, 8) & ")　" & "性別：" & Gender(trN(0, 0, 12))
            ' An empty race falls back to image 0.
            If trN(0, 0, 14) <> "" Then
                tr(0, 0).ImageIndex = trN(0, 0, 14)
                tr(0, 0).SelectedImageIndex = trN(0, 0, 14)
            Else
                tr(0, 0).ImageIndex = 0
                tr(0, 0).SelectedImageIndex = 0
            End If
            ' Completed cores are colored and left collapsed; all other cores are expanded.
            If trN(0, 0, 10) <> 0 Then
                tr(0, 0).BackColor = colorCreat                 '完成色に変更
            Else
                tr(0, 0).Expand()
            End If
            ' Red text marks a completion level below the base level, for example base 40 with
            ' completion 35.
            If CInt(trN(0, 0, 6)) > CInt(trN(0, 0, 9)) Then                 '最低Lv以下なら赤色に
                tr(0, 0).ForeColor = colorLowlv
            Else
                tr(0, 0).ForeColor = colorNmllv
            End If


            '2段目以降登録-----------------------------------------------------------------------
            For templvl = 1 To fl - 1                           '上から(2^templvl)段分(1からフロアの数-1まで)
                Dim stepValue As Integer = 2 ^ (fl - templvl)      '飛ばす段数の変数(フロアの数-段数)
                Dim maindata As Integer = 0                     '各段の何段目か

                Dim odata As Integer = 0                        '上需要数

                For subdata As Double = 0 To (2 ^ (templvl - 1)) - 1
                    ' A pair is added only under an existing parent that is not drop-only, and
                    ' only when the left child exists. The right child is then added without
                    ' checking its name, so children always appear in pairs, which the slot
                    ' arithmetic in TreeWriteAdd and the button handlers depends on. A right child
                    ' without a left sibling is not shown.
                    If trN(templvl - 1, odata, 0) <> "" And trN(templvl - 1, odata, 5) = "0" And trN(templvl, maindata, 0) <> "" Then
                        ' When field 11 is not "0", the label also shows the EC material inherited
                        ' from the parent's recipe.
                        If trN(templvl, maindata, 11) <> "0" Then      '親コア
                            If TEST <> 0 Then
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(templvl & "-" & maindata & ":" & trN(templvl, maindata, 0) & "(EC" & trN(templvl, maindata, 11) & ")")
                            Else
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(trN(templvl, maindata, 0) & "(EC" & trN(templvl, maindata, 11) & ")")
                            End If
                        Else
                            If TEST <> 0 Then
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(templvl & "-" & maindata & ":" & trN(templvl, maindata, 0))
                            Else
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(trN(templvl, maindata, 0))
                            End If
                        End If
                        tr(templvl, maindata).ToolTipText = trN(templvl, maindata, 0) & "_完Lv:" & trN(templvl, maindata, 9) & "(育Lv:" & trN(templvl, maindata, 8) & ")　" & "性：" & Gender(trN(templvl, maindata, 12))
                        If trN(templvl, maindata, 14) <> "" Then
                            tr(templvl, maindata).ImageIndex = trN(templvl, maindata, 14)
                            tr(templvl, maindata).SelectedImageIndex = trN(templvl, maindata, 14)
                        Else
                            tr(templvl, maindata).ImageIndex = 0
                            tr(templvl, maindata).SelectedImageIndex = 0
                        End If
                        ' The drop-only background is set first so that the completed color set
                        ' next overrides it.
                        If trN(templvl, maindata, 5) <> 0 Then
                            tr(templvl, maindata).BackColor = colorDrop     'ドロップ限定色に変更
                        End If
                        If trN(templvl, maindata, 10) <> 0 Then
                            tr(templvl, maindata).BackColor = colorCreat    '完成色に変更
                        Else
                            tr(templvl, maindata).Expand()
                        End If
                        If CInt(trN(templvl, maindata, 6)) > CInt(trN(templvl, maindata, 9)) Then         '最低Lv以下なら赤色に
                            tr(templvl, maindata).ForeColor = colorLowlv
                        End If
                        ' The second node of the pair is the right child, one stepValue further
                        ' on.
                        maindata = maindata + stepValue


                        If trN(templvl, maindata, 11) <> "0" Then
                            If TEST <> 0 Then
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(templvl & "-" & maindata & ":" & trN(templvl, maindata, 0) & "(EC" & trN(templvl, maindata, 11) & ")")
                            Else
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(trN(templvl, maindata, 0) & "(EC" & trN(templvl, maindata, 11) & ")")
                            End If
                        Else
                            If TEST <> 0 Then
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(templvl & "-" & maindata & ":" & trN(templvl, maindata, 0))
                            Else
                                tr(templvl, maindata) = tr(templvl - 1, odata).Nodes.Add(trN(templvl, maindata, 0))
                            End If
                        End If
                        tr(templvl, maindata).ToolTipText = trN(templvl, maindata, 0) & "_完Lv:" & trN(templvl, maindata, 9) & "(育Lv:" & trN(templvl, maindata, 8) & ")　" & "性：" & Gender(trN(templvl, maindata, 12))
                        If trN(templvl, maindata, 14) <> "" Then
                            tr(templvl, maindata).ImageIndex = trN(templvl, maindata, 14)
                            tr(templvl, maindata).SelectedImageIndex = trN(templvl, maindata, 14)
                        Else
                            tr(templvl, maindata).ImageIndex = 0
                            tr(templvl, maindata).SelectedImageIndex = 0
                        End If
                        If trN(templvl, maindata, 5) <> 0 Then
                            tr(templvl, maindata).BackColor = colorDrop     'ドロップ限定色に変更
                        End If
                        If trN(templvl, maindata, 10) <> 0 Then
                            tr(templvl, maindata).BackColor = colorCreat    '完成色に変更
                        Else
                            tr(templvl, maindata).Expand()
                        End If
                        If CInt(trN(templvl, maindata, 6)) > CInt(trN(templvl, maindata, 9)) Then         '最低Lv以下なら赤色に
                            tr(templvl, maindata).ForeColor = colorLowlv
                        End If
                        maindata = maindata + stepValue
                    Else
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                    End If
                    ' Moves to the next parent slot, which is where this pair's walk ended.
                    odata = maindata
                Next

            Next

            ' Repeats the root's color and expansion now that all nodes exist.
            If trN(0, 0, 10) <> 0 Then
                tr(0, 0).BackColor = colorCreat                 '完成色に変更
            Else
                tr(0, 0).Expand()
            End If
            '2段目以降登録
            For templvl As Integer = 1 To fl - 1                          '上から(2^templvl)段分(1からフロアの数-1まで)
                Dim stepValue As Integer = 2 ^ (fl - templvl)      '飛ばす段数の変数(フロアの数-段数)
                Dim maindata As Integer = 0                     '各段の何段目か

                Dim odata As Integer = 0                        '上需要数

                For subdata As Double = 0 To (2 ^ (templvl - 1)) - 1
                    If trN(templvl - 1, odata, 0) <> "" And trN(templvl - 1, odata, 5) = "0" And trN(templvl, maindata, 0) <> "" Then
                        '展開開始
                        If trN(templvl, maindata, 10) = 0 Then
                            tr(templvl, maindata).Expand()
                        End If
                        maindata = maindata + stepValue

                        '展開開始
                        If trN(templvl, maindata, 10) = 0 Then
                            tr(templvl, maindata).Expand()
                        End If
                        maindata = maindata + stepValue
                    Else
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                    End If

                    odata = maindata
                Next
            Next



        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230804
    'パネルの作成
    Private Sub TreeAreaCreat(ByVal X As Integer, ByVal Y As Integer, ByVal Col As Integer, ByVal Row As Integer)
        Try
            ' Keeps one panel per slot and returns if one already exists. After a recipe change,
            ' the replaced subtree's panels must therefore be disposed and set to Nothing for new
            ' ones to be built.
            If myPanel(X, Y) IsNot Nothing Then Return

            '_______________パネル作成______________
            myPanel(X, Y) = New Panel
            myPanel(X, Y).Size = New Size(280, 120)
            ' Places the panel on a grid with a column per level and a row given by the caller,
            ' 300 × 140 pixels per cell plus a 50-pixel margin; level 2 on row 3 lands at (650,
            ' 470).
            myPanel(X, Y).Location = New Point(50 + (Col * 300), 50 + (Row * 140))
            myPanel(X, Y).BackColor = Color.LightGray
            myPanel(X, Y).BorderStyle = BorderStyle.Fixed3D

            '_______________チェックボックス作成______________
            myCheck(X, Y) = New CheckBox
            myCheck(X, Y).Size = New Size(140, 20)
            myCheck(X, Y).Location = New Point(5, 5)
            myCheck(X, Y).Text = trN(X, Y, 0)
            ' The string "1" in field 5 converts to True and "0" converts to False.
            If trN(X, Y, 5) Then                            'Dropの判定
                myCheck(X, Y).BackColor = colorDrop         'ドロップ限定色に変更
            End If
            If trN(X, Y, 10) Then                           '完成の判定
                myCheck(X, Y).Checked = True
            Else
                myCheck(X, Y).Checked = False
            End If
            myPanel(X, Y).Controls.Add(myCheck(X, Y))       'パネルにチェックボックスを貼り付け

            '_______________レベルテキスト作成______________
            For tmp As Integer = 0 To 3
                myLabel(X, Y, tmp) = New Label
                myText(X, Y, tmp) = New NumericUpDown
                myLabel(X, Y, tmp).Size = New Size(60, 15)
                myText(X, Y, tmp).Size = New Size(60, 20)
                myLabel(X, Y, tmp).Location = New Point(17 + (65 * tmp), 30)
                myText(X, Y, tmp).Location = New Point(10 + (65 * tmp), 45)
                ' Maximum is raised before Text is set, so levels above NumericUpDown's default
                ' maximum of 100 are kept.
                myText(X, Y, tmp).Maximum = 250                    '250補正
                Select Case tmp
                    Case 0
                        myLabel(X, Y, tmp).Text = "基本Lv"
                        myText(X, Y, tmp).Text = trN(X, Y, 6)
                        myText(X, Y, tmp).Enabled = False
                    Case 1
                        myLabel(X, Y, tmp).Text = "限界Lv"
                        myText(X, Y, tmp).Text = trN(X, Y, 7)
                        ' Highlights a limit level that differs from base + 25, for example base
                        ' 60 with limit 70.
                        If trN(X, Y, 6) + 25 <> trN(X, Y, 7) Then
                            myText(X, Y, tmp).BackColor = colorMaxlv
                        End If
                    Case 2
                        myLabel(X, Y, tmp).Text = "育成Lv"
                        myText(X, Y, tmp).Text = trN(X, Y, 8)
                    Case Else
                        myLabel(X, Y, tmp).Text = "完成Lv"
                        myText(X, Y, tmp).Text = trN(X, Y, 9)
                        ' Only the root's completion box is editable, because child completion
                        ' levels are computed; btnLevelCal_Click copies the root's box into its
                        ' training box as the starting target.
                        If X <> 0 Then
                            myText(X, Y, tmp).Enabled = False
                        Else
                            myText(X, Y, tmp).BackColor = Color.Pink
                        End If
                        If CInt(trN(X, Y, 6)) > CInt(trN(X, Y, 9)) Then                 '最低Lv以下なら赤色に
                            myText(X, Y, tmp).ForeColor = colorLowlv
                        End If
                End Select
                myText(X, Y, tmp).TextAlign = HorizontalAlignment.Center
                myPanel(X, Y).Controls.Add(myLabel(X, Y, tmp))  'パネルに基本Lv、育成Lv、完成Lvラベルを貼り付け
                myPanel(X, Y).Controls.Add(myText(X, Y, tmp))   'パネルに基本Lv、育成Lv、完成Lvテキストを貼り付け
                ' Only limit and training edits trigger a recompute; the base level is fixed and
                ' the completion level is derived.
                If tmp = 1 Or tmp = 2 Then                                                      '限界["1"]、育成["2"]Lvを入力した時、呼び出される
                    AddHandler myText(X, Y, tmp).ValueChanged, AddressOf NumericUpDown_ValueChanged
                End If
            Next

            For sex As Integer = 0 To 2                         '0(未決定)、1(男),2(女)
                myRadio(X, Y, sex) = New RadioButton
                myRadio(X, Y, sex).Size = New Size(40, 20)
                myRadio(X, Y, sex).Location = New Point(150 + (40 * sex), 5)

                ' 性別によってテキストを切り替え
                Select Case sex
                    Case 1
                        ' オスには♂マークを表示
                        myRadio(X, Y, sex).Text = "♂"
                        ' 色を設定（青にしておく）
                        myRadio(X, Y, sex).ForeColor = Color.Blue
                    Case 2
                        ' メスには♀マークを表示
                        myRadio(X, Y, sex).Text = "♀"
                        ' 色を設定（赤系にしておく）
                        myRadio(X, Y, sex).ForeColor = Color.Magenta
                    Case Else
                        myRadio(X, Y, sex).Text = "？"

                End Select

                myPanel(X, Y).Controls.Add(myRadio(X, Y, sex))  '女男ラジオボタンを貼り付け

            Next
            ' Checks the radio button for the stored gender. A value outside 0 to 2 throws into
            ' the Catch before the panel is added to TreePanel.
            myRadio(X, Y, CInt(trN(X, Y, 12))).Checked = True

            '_______________コメント欄作成______________
            myComent(X, Y) = New TextBox
            myComent(X, Y).Size = New Size(255, 40)
            myComent(X, Y).Location = New Point(10, 70)
            myComent(X, Y).Text = trN(X, Y, 13)
            myComent(X, Y).Multiline = True                 'テキストボックスの複数行許可
            myComent(X, Y).ScrollBars = ScrollBars.Vertical 'テキストボックスの複数行許可
            myPanel(X, Y).Controls.Add(myComent(X, Y))      'コメント欄のを貼り付け

            '_______________パネルを貼り付け______________
            TreePanel.Controls.Add(myPanel(X, Y))           'パネルを貼り付け
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230805
    'パネルのデータをtrNに書き込み
    Private Sub TreeWriteAdd()
        Try
            Dim cnt As Integer = 0
            Dim Snum As Integer = 0
            Dim Xtmp As Integer = 0
            Dim Ytmp(11) As Integer
            Dim ytmpP As Integer = 0

            ' Walks the tree in pre-order and derives each node's level from its path depth and
            ' its slot from the node before it. Going one level deeper means a left child, which
            ' shares its parent's slot and row. Staying at the same level or going up means a
            ' right child, which takes the last slot used at that level plus 2^(fl − level) and
            ' starts a new row.
            For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
                Snum = CountChar(allNode.FullPath, "\")
                If Snum <> 0 Then
                    If Snum > ytmpP Then
                        ' With fl = 9, the root is (0, 0) on row 0 and its left child is (1, 0) on
                        ' row 0. After that child's subtree, the root's right child gets slot 0 +
                        ' 256 on the next row.
                        Ytmp(Snum) = Ytmp(Snum - 1)
                    ElseIf Snum = ytmpP Then
                        Xtmp += 1
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                    Else
                        Xtmp += 1
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                    End If
                End If
                ' Rows here count every node, hidden or not; TreePosition later moves the panels
                ' into their visible rows.
                TreeAreaCreat(Snum, Ytmp(Snum), Snum, Xtmp)
                ytmpP = Snum
                cnt += 1
                ' Progress runs from 15 to at most 80 over the walk. For node 50 of 100 the value
                ' is 15 + 32.5, which CInt rounds to 48 (halves round to even).
                Dim tmp As Integer = CInt(15 + 65 * cnt / tvMix.GetNodeCount(True))  '最大80
                If tmp > 80 Then
                    pbCreat.Value = 80
                Else
                    pbCreat.Value = tmp
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    '('20230809
    'パネルを削除（位置を移動）
    Private Sub TreeAreaPosition(ByVal X As Integer, ByVal Y As Integer, ByVal Col As Integer, ByVal Row As Integer)
        Try
            ' Needs the panel built by TreeAreaCreat. A missing panel throws into this method's
            ' own Catch, and the caller's walk continues.
            myPanel(X, Y).Location = New Point(50 + (Col * 300), 50 + (Row * 140))
            myPanel(X, Y).Visible = True

            myCheck(X, Y).Text = trN(X, Y, 0)                                                   'name
            If trN(X, Y, 10) Then
                myCheck(X, Y).Checked = True
            Else
                myCheck(X, Y).Checked = False
            End If                                 'creatの判定
            ' Values are refreshed from trN so the panel matches the recomputed levels.
            myText(X, Y, 0).Text = CInt(trN(X, Y, 6))                                           '基本レベル
            myText(X, Y, 1).Text = CInt(trN(X, Y, 7))                                           '限界レベル
            ' Applies the same limit highlight rule as TreeAreaCreat and resets the color when the
            ' rule no longer applies.
            If CInt(trN(X, Y, 6)) + 25 <> CInt(trN(X, Y, 7)) Then                               '継承ECチェック
                myText(X, Y, 1).BackColor = colorMaxlv
            Else
                myText(X, Y, 1).BackColor = colorControl
            End If
            myText(X, Y, 2).Text = CInt(trN(X, Y, 8))                                           '育成レベル
            myText(X, Y, 3).Text = CInt(trN(X, Y, 9))                                           '完成レベル
            If CInt(trN(X, Y, 6)) > CInt(trN(X, Y, 9)) Then
                myText(X, Y, 3).ForeColor = colorLowlv
            Else
                myText(X, Y, 3).ForeColor = colorNmllv
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230809
    'パネルの再表示
    Private Sub TreePosition()
        Try
            Dim Snum As Integer = 0
            Dim Xtmp As Integer = 0
            Dim Ytmp(11) As Integer
            Dim Xtmp2 As Integer = 0
            Dim StartX As Integer = 0

            ' Uses the same slot derivation as TreeWriteAdd, but rows advance only for shown
            ' panels. A completed node records its level in StartX, and every deeper node after it
            ' is hidden without taking a row. The next node at that level or above clears StartX
            ' and takes a new row. Example: root, then A at level 1 (completed), A's subtree, then
            ' B at level 1: the root and A are on row 0, A's subtree is hidden and B is on row 1.
            For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
                Snum = CountChar(allNode.FullPath, "\")
                If Snum <> 0 Then
                    ' Here Xtmp holds the previous node's level, not a row.
                    If Snum > Xtmp Then
                        Ytmp(Snum) = Ytmp(Snum - 1)
                    ElseIf Snum = Xtmp Then
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                        ' Inside a hidden run, a sibling deeper than StartX takes no row.
                        If Snum <= StartX Or StartX = 0 Then
                            Xtmp2 += 1
                            StartX = 0
                        End If
                    Else
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                        If Snum <= StartX Or StartX = 0 Then
                            Xtmp2 += 1
                            StartX = 0
                        End If
                    End If
                    ' A shown node is placed, and if it is completed it starts a hidden run.
                    ' Because StartX = 0 also means no hidden run, a level-0 node cannot start
                    ' one.
                    If StartX = 0 Then
                        TreeAreaPosition(Snum, Ytmp(Snum), Snum, Xtmp2)
                        If trN(Snum, Ytmp(Snum), 10) Then
                            StartX = Snum
                        End If
                    Else
                        myPanel(Snum, Ytmp(Snum)).Visible = False

                    End If
                Else
                    ' The root is always placed, on row 0.
                    TreeAreaPosition(Snum, Ytmp(Snum), Snum, Xtmp2)
                End If
                Xtmp = Snum
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20240427
    'パネルのデータを更新
    Private Sub TreeAreaPosition_Level(ByVal X As Integer, ByVal Y As Integer, ByVal Col As Integer, ByVal Row As Integer)
        Try
            ' Refreshes only the four level boxes; position, visibility, name, check box and
            ' gender stay as they are.
            For tmp As Integer = 0 To 3
                Select Case tmp
                    Case 0
                        myText(X, Y, tmp).Text = trN(X, Y, 6)
                    Case 1
                        myText(X, Y, tmp).Text = trN(X, Y, 7)
                        If trN(X, Y, 6) + 25 <> trN(X, Y, 7) Then
                            myText(X, Y, tmp).BackColor = colorMaxlv
                        Else
                            myText(X, Y, tmp).BackColor = colorControl
                        End If
                    Case 2
                        myText(X, Y, tmp).Text = trN(X, Y, 8)
                    Case Else
                        myText(X, Y, tmp).Text = trN(X, Y, 9)
                        If CInt(trN(X, Y, 6)) > CInt(trN(X, Y, 9)) Then
                            myText(X, Y, tmp).ForeColor = colorLowlv
                        Else
                            myText(X, Y, tmp).ForeColor = colorNmllv
                        End If
                End Select
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20240427
    'パネルの再表示
    Private Sub TreePosition_Level()
        Try
            Dim Snum As Integer = 0
            Dim Xtmp As Integer = 0
            Dim Ytmp(11) As Integer
            Dim Xtmp2 As Integer = 0
            Dim StartX As Integer = 0

            ' Uses the same walk and hiding as TreePosition, but shown panels only get their level
            ' values refreshed and are not moved.
            For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
                Snum = CountChar(allNode.FullPath, "\")
                If Snum <> 0 Then
                    If Snum > Xtmp Then
                        Ytmp(Snum) = Ytmp(Snum - 1)
                    ElseIf Snum = Xtmp Then
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                        If Snum <= StartX Or StartX = 0 Then
                            Xtmp2 += 1
                            StartX = 0
                        End If
                    Else
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                        If Snum <= StartX Or StartX = 0 Then
                            Xtmp2 += 1
                            StartX = 0
                        End If
                    End If
                    If StartX = 0 Then
                        TreeAreaPosition_Level(Snum, Ytmp(Snum), Snum, Xtmp2)
                        If trN(Snum, Ytmp(Snum), 10) Then
                            StartX = Snum
                        End If
                    Else
                        myPanel(Snum, Ytmp(Snum)).Visible = False

                    End If
                Else
                    TreeAreaPosition_Level(Snum, Ytmp(Snum), Snum, Xtmp2)
                End If
                Xtmp = Snum
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20240916
    '必要コアの抽出
    Private Sub TreePosition_CoreList()
        ' Uses the same walk as TreePosition, so the cores under a completed core are passed over,
        ' and lists each core that is not completed and is at most ListLowLevel or drop-only, one
        ' line per name with its count. The last line is left empty to end the list.
        Try
            Dim Snum As Integer = 0
            Dim Xtmp As Integer = 0
            Dim Ytmp(11) As Integer
            Dim StartX As Integer = 0
            ' Clears the previous result; a window that was handed creatList shares this array.
            Array.Clear(creatList, 0, creatList.Length)

            For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
                Snum = CountChar(allNode.FullPath, "\")
                ' Uses the same slot derivation as TreeWriteAdd; no rows are counted here.
                If Snum <> 0 Then
                    If Snum > Xtmp Then
                        Ytmp(Snum) = Ytmp(Snum - 1)
                    Else
                        Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                        If Snum <= StartX Then
                            StartX = 0
                        End If
                    End If
                End If
                If StartX = 0 Then
                    ' Field 10 is "0" for an unfinished core; any other value starts a skipped run
                    ' at this level, and the completed core itself is not listed.
                    If trN(Snum, Ytmp(Snum), 10) <> "0" Then
                        StartX = Snum
                    ElseIf CInt(trN(Snum, Ytmp(Snum), 6)) <= ListLowLevel Or trN(Snum, Ytmp(Snum), 5) = "1" Then
                        Dim i As Integer = 0
                        ' Searches linearly for the name or the first empty entry; a name already
                        ' present gets 1 added to its count.
                        Do Until creatList(0, i) = "" Or creatList(0, i) = trN(Snum, Ytmp(Snum), 0)
                            i += 1
                        Loop
                        If creatList(0, i) <> "" Then
                            creatList(1, i) = CInt(creatList(1, i)) + 1
                        ElseIf i < creatList.GetLength(1) - 1 Then
                            creatList(0, i) = trN(Snum, Ytmp(Snum), 0)
                            creatList(1, i) = 1
                            creatList(2, i) = trN(Snum, Ytmp(Snum), 5)
                        End If
                    End If
                End If
                Xtmp = Snum
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230809
    'ツリーリフレッシュ
    Private Sub TreeRefrash()
        Try
            tvMix.LabelEdit = True                              'ラベルエディット

            ' Repaints the tooltips and colors of existing nodes from trN without rebuilding the
            ' TreeView, so it must run after TreeViewPreview has created the nodes.
            tr(0, 0).ToolTipText = trN(0, 0, 0) & "_完Lv:" & trN(0, 0, 9) & "(育Lv:" & trN(0, 0, 8) & ")　" & "性：" & Gender(trN(0, 0, 12))
            ' The root's background is only ever the completed or the normal color.
            If trN(0, 0, 10) <> 0 Then
                tr(0, 0).BackColor = colorCreat                 '完成色に変更
            Else
                tr(0, 0).BackColor = colorNormal                '完成色を無くす
            End If
            If CInt(trN(0, 0, 6)) > CInt(trN(0, 0, 9)) Then                 '最低Lv以下なら赤色に
                tr(0, 0).ForeColor = colorLowlv
            Else
                tr(0, 0).ForeColor = colorNmllv
            End If

            For templvl = 1 To fl - 1                           '上から(2^templvl)段分(1からフロアの数-1まで)
                Dim stepValue As Integer = 2 ^ (fl - templvl)      '飛ばす段数の変数(フロアの数-段数)
                Dim maindata As Integer = 0                     '各段の何段目か

                Dim odata As Integer = 0                        '上需要数

                For subdata As Double = 0 To (2 ^ (templvl - 1)) - 1
                    ' Uses the same pair conditions as TreeViewPreview, so it visits exactly the
                    ' nodes that TreeViewPreview created.
                    If trN(templvl - 1, odata, 0) <> "" And trN(templvl - 1, odata, 5) = "0" And trN(templvl, maindata, 0) <> "" Then
                        tr(templvl, maindata).ToolTipText = trN(templvl, maindata, 0) & "_完Lv:" & trN(templvl, maindata, 9) & "(育Lv:" & trN(templvl, maindata, 8) & ")　" & "性：" & Gender(trN(templvl, maindata, 12))

                        ' The completed color takes precedence over drop-only, and drop-only over
                        ' normal.
                        If trN(templvl, maindata, 10) <> 0 Then
                            tr(templvl, maindata).BackColor = colorCreat                    '完成色に変更
                        ElseIf trN(templvl, maindata, 5) <> 0 Then
                            tr(templvl, maindata).BackColor = colorDrop                     'ドロップ限定色に変更
                        Else
                            tr(templvl, maindata).BackColor = colorNormal                   '完成色を無くす
                        End If
                        If CInt(trN(templvl, maindata, 6)) > CInt(trN(templvl, maindata, 9)) Then       '最低Lv以下なら赤色に
                            tr(templvl, maindata).ForeColor = colorLowlv
                        Else
                            tr(templvl, maindata).ForeColor = colorNmllv
                        End If
                        maindata = maindata + stepValue
                        tr(templvl, maindata).ToolTipText = trN(templvl, maindata, 0) & "_完Lv:" & trN(templvl, maindata, 9) & "(育Lv:" & trN(templvl, maindata, 8) & ")　" & "性：" & Gender(trN(templvl, maindata, 12))

                        If trN(templvl, maindata, 10) <> 0 Then
                            tr(templvl, maindata).BackColor = colorCreat                    '完成色に変更
                        ElseIf trN(templvl, maindata, 5) <> 0 Then
                            tr(templvl, maindata).BackColor = colorDrop                     'ドロップ限定色に変更
                        Else
                            tr(templvl, maindata).BackColor = colorNormal                   '完成色を無くす
                        End If
                        If CInt(trN(templvl, maindata, 6)) > CInt(trN(templvl, maindata, 9)) Then       '最低Lv以下なら赤色に
                            tr(templvl, maindata).ForeColor = colorLowlv
                        Else
                            tr(templvl, maindata).ForeColor = colorNmllv
                        End If

                        maindata = maindata + stepValue
                    Else
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue           'CSVリストと合致しない場合ブランク
                    End If
                    odata = maindata
                Next
            Next
            tvMix.LabelEdit = False                             'ラベルエディット
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20240918
    '完成レベル計算
    Public Function CreatLevel(ByVal MV As Integer, ByVal MM As Integer, ByVal SV As Integer, ByVal SM As Integer) As Integer
        Try
            ' min is the floored average of both levels. Each core adds its level as a whole
            ' percentage of its maximum, and the floored mean of the two percentages divided by 10
            ' is the bonus. For MV 40, MM 55, SV 45, SM 55: min = 42, mainp = 72, subp = 81, mean
            ' 76, bonus 7, result 49.
            Dim min As Integer = CInt(Math.Floor((MV + SV) * 0.5))
            ' The division is floating point. A zero maximum makes CInt overflow, and the Catch
            ' then lets the function return 0.
            Dim mainp As Integer = CInt(Math.Floor(MV / MM * 100))
            Dim subp As Integer = CInt(Math.Floor(SV / SM * 100))
            Dim average As Integer = CInt(Math.Floor(Math.Floor((mainp + subp) / 2) / 10))
            Return min + average
        Catch ex As Exception

        End Try
    End Function

    '('20240427
    'レベリング
    Private Sub LevelRefrash()
        Try
            'レベリング
            For templvl = 0 To fl - 1
                ' Interval is twice the number of pairs at this level; the extra iterations land
                ' on empty slots and are skipped.
                Dim Interval As Integer = 2 ^ (fl - templvl)
                Dim maindata As Integer = 0  '各段の何段目か
                Dim subdata As Integer = 0
                For count = 0 To Interval - 1
                    ' This is the left child's slot, and the right sibling is 2^templvl further
                    ' on; at level fl − 1 the pairs are (0, 2), (4, 6) and so on.
                    maindata = (2 ^ (templvl + 1)) * count
                    subdata = maindata + (2 ^ templvl)
                    ' Only the left child is checked; the right sibling is read unconditionally.
                    If trN(fl - templvl, maindata, 0) <> "" Then
                        Dim Minlvl(4) As Integer
                        Dim Maxlvl(4) As Integer
                        Dim subMinlvl(4) As Integer
                        Dim subMaxlvl(4) As Integer
                        ' In Minlvl, index 0 is the base level; in Maxlvl, index 0 is the limit, 1
                        ' the training level and 2 the completion level. Minlvl(1) becomes the
                        ' level that counts for this core and Maxlvl(1) its maximum.
                        Minlvl(0) = CInt(trN(fl - templvl, maindata, 6))
                        Maxlvl(0) = CInt(trN(fl - templvl, maindata, 7))
                        Maxlvl(1) = CInt(trN(fl - templvl, maindata, 8))
                        Maxlvl(2) = CInt(trN(fl - templvl, maindata, 9))
                        ' The limit level is capped at base + 75, and the capped value is written
                        ' back into trN and used below.
                        If Minlvl(0) + 75 < Maxlvl(0) Then
                            trN(fl - templvl, maindata, 7) = Minlvl(0) + 75
                            Maxlvl(0) = Minlvl(0) + 75
                        End If
                        ' The counted level is the training level capped at the limit, and the cap
                        ' is also written back. Otherwise it is the completion level if that
                        ' reaches the base level, and otherwise the base level. With base 30 and
                        ' limit 55: training 60 counts as 55; training 0 with completion 45 counts
                        ' as 45; both at 0 count as 30.
                        If Minlvl(0) <= Maxlvl(1) Then
                            If Maxlvl(1) > Maxlvl(0) Then
                                Minlvl(1) = Maxlvl(0)
                                trN(fl - templvl, maindata, 8) = Maxlvl(0)
                            Else
                                Minlvl(1) = Maxlvl(1)
                            End If
                        ElseIf Minlvl(0) <= Maxlvl(2) Then
                            Minlvl(1) = Maxlvl(2)
                        Else
                            Minlvl(1) = Minlvl(0)
                        End If
                        ' The maximum is the limit, but never below base + 25; base 30 with limit
                        ' 50 still uses 55.
                        If Minlvl(0) + 25 <= Maxlvl(0) Then
                            Maxlvl(1) = Maxlvl(0)
                        Else
                            Maxlvl(1) = Minlvl(0) + 25
                        End If
                        ' A drop-only core's completion level is reset to its base level; the
                        ' counted level for this pass was already taken above.
                        If trN(fl - templvl, maindata, 5) <> "0" Then
                            trN(fl - templvl, maindata, 9) = trN(fl - templvl, maindata, 6)
                        End If

                        ' The right child is handled with the same rules.
                        subMinlvl(0) = CInt(trN(fl - templvl, subdata, 6))
                        subMaxlvl(0) = CInt(trN(fl - templvl, subdata, 7))
                        subMaxlvl(1) = CInt(trN(fl - templvl, subdata, 8))
                        subMaxlvl(2) = CInt(trN(fl - templvl, subdata, 9))
                        If subMinlvl(0) + 75 < subMaxlvl(0) Then
                            trN(fl - templvl, subdata, 7) = subMinlvl(0) + 75
                            subMaxlvl(0) = subMinlvl(0) + 75
                        End If
                        If subMinlvl(0) <= subMaxlvl(1) Then
                            If subMaxlvl(1) > subMaxlvl(0) Then
                                subMinlvl(1) = subMaxlvl(0)
                                trN(fl - templvl, subdata, 8) = subMaxlvl(0)
                            Else
                                subMinlvl(1) = subMaxlvl(1)
                            End If
                        ElseIf subMinlvl(0) <= subMaxlvl(2) Then
                            subMinlvl(1) = subMaxlvl(2)
                        Else
                            subMinlvl(1) = subMinlvl(0)
                        End If
                        If subMinlvl(0) + 25 <= subMaxlvl(0) Then
                            subMaxlvl(1) = subMaxlvl(0)
                        Else
                            subMaxlvl(1) = subMinlvl(0) + 25
                        End If
                        If trN(fl - templvl, subdata, 5) <> "0" Then
                            trN(fl - templvl, subdata, 9) = trN(fl - templvl, subdata, 6)
                        End If

                        ' The parent's slot is the left child's slot one level up. With the left
                        ' child counting 40 of 55 and the right 45 of 55, the parent's completion
                        ' level becomes 49.
                        trN(fl - templvl - 1, maindata, 9) = CreatLevel(Minlvl(1), Maxlvl(1), subMinlvl(1), subMaxlvl(1))
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230810
    '個値読み込み
    Private Sub LevelImport()
        Try
            ' The root is read on its own because the loop below covers levels fl down to 1 in
            ' main/sub pairs.
            If trN(0, 0, 0) <> "" Then
                ' The root's limit and training are taken from its panel text.
                trN(0, 0, 7) = myText(0, 0, 1).Text
                trN(0, 0, 8) = myText(0, 0, 2).Text
            End If
            'レベリング
            For templvl = 0 To fl - 1
                ' Interval is exactly the number of pairs at level fl − templvl.
                Dim Interval As Integer = 2 ^ (fl - templvl - 1)
                Dim maindata As Integer = 0  '各段の何段目か
                Dim subdata As Integer = 0
                For count = 0 To Interval - 1
                    maindata = (2 ^ (templvl + 1)) * count
                    subdata = maindata + (2 ^ templvl)
                    ' Every existing left child and its right sibling must have a panel. A missing
                    ' one throws, and the MsgBox then ends the import for the remaining pairs.
                    If trN(fl - templvl, maindata, 0) <> "" Then
                        ' Only limit and training are read back, because only those boxes are
                        ' editable; the text is stored as it is.
                        trN(fl - templvl, maindata, 7) = myText(fl - templvl, maindata, 1).Text '限界レベル
                        trN(fl - templvl, maindata, 8) = myText(fl - templvl, maindata, 2).Text '育成レベル
                        trN(fl - templvl, subdata, 7) = myText(fl - templvl, subdata, 1).Text   '限界レベル
                        trN(fl - templvl, subdata, 8) = myText(fl - templvl, subdata, 2).Text   '育成レベル
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230810
    'コメント読み込み
    Private Sub CommentImport()
        Try
            Dim rd As Integer = 0
            ' The checked radio button becomes the gender index; when neither of the first two is
            ' checked, the value is 2.
            If myRadio(0, 0, 0).Checked = True Then
                rd = 0
            ElseIf myRadio(0, 0, 1).Checked = True Then
                rd = 1
            Else
                rd = 2
            End If
            trN(0, 0, 12) = rd
            trN(0, 0, 13) = myComent(0, 0).Text

            ' Uses the same pair walk as LevelImport; nodes hidden under a completed core are
            ' still read from their panels.
            For lvl As Integer = 0 To fl - 1
                Dim Interval As Integer = 2 ^ (fl - lvl - 1)
                Dim maindata As Integer = 0  '各段の何段目か
                Dim subdata As Integer = 0
                For count As Integer = 0 To Interval - 1
                    maindata = (2 ^ (lvl + 1)) * count
                    subdata = maindata + (2 ^ lvl)
                    If trN(fl - lvl, maindata, 0) <> "" Then
                        Dim rd2 As Integer = 0
                        If myRadio(fl - lvl, maindata, 0).Checked = True Then
                            rd2 = 0
                        ElseIf myRadio(fl - lvl, maindata, 1).Checked = True Then
                            rd2 = 1
                        Else
                            rd2 = 2
                        End If
                        trN(fl - lvl, maindata, 12) = rd2
                        trN(fl - lvl, maindata, 13) = myComent(fl - lvl, maindata).Text
                        If myRadio(fl - lvl, subdata, 0).Checked = True Then
                            rd2 = 0
                        ElseIf myRadio(fl - lvl, subdata, 1).Checked = True Then
                            rd2 = 1
                        Else
                            rd2 = 2
                        End If
                        trN(fl - lvl, subdata, 12) = rd2
                        trN(fl - lvl, subdata, 13) = myComent(fl - lvl, subdata).Text

                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '('20230727
    'データの読み込み
    Private Sub RecipeImport()
        If File.Exists(RecipePath) Then
            ' Cleared first so that entries not read stay Nothing.
            Array.Clear(trN, 0, trN.Length)
            Using R As New BinaryReader(File.Open(RecipePath, FileMode.Open))
                ' Reads every entry of trN in the order RecipeExport writes them: level, then
                ' slot, then field. The count depends only on trN's bounds, but slot positions
                ' depend on fl, so a file is laid out for the fl in effect when it was saved.
                ' There is no Catch here, so a read error goes to the caller.
                For templvl As Integer = 0 To trN.GetLength(0) - 1
                    For maindata As Integer = 0 To trN.GetLength(1) - 1                         'レベルリング
                        For subdata As Integer = 0 To trN.GetLength(2) - 1
                            trN(templvl, maindata, subdata) = R.ReadString          'pattern
                        Next
                    Next
                Next
            End Using
        End If
    End Sub

    '('20230727
    'データの出力
    Private Sub RecipeExport()
        'ここからデータ書き込み処理
        Using w As New BinaryWriter(File.Open(RecipePath, FileMode.Create))
            'ルート部の書き込み
            For templvl As Integer = 0 To trN.GetLength(0) - 1
                For maindata As Integer = 0 To trN.GetLength(1) - 1                         'レベルリング
                    For subdata As Integer = 0 To trN.GetLength(2) - 1
                        ' Nothing entries are written as "" because BinaryWriter rejects Nothing;
                        ' after reloading they come back as "", which compares the same.
                        If String.IsNullOrEmpty(trN(templvl, maindata, subdata)) Then
                            w.Write("")
                        Else
                            w.Write(trN(templvl, maindata, subdata))
                        End If
                    Next
                Next
            Next
        End Using
        'ここまで
    End Sub


    '('20230714
    'フォームロード
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Settings are read first so that fl and the window placement are set before anything
        ' else.
        SetupImport()
        ' This Async Sub is not awaited. Load continues at the request's first Await, so the
        ' images load while the recipe list is fetched, and CoreList is filled later.
        CoreListAPIImport()
        ' Each GIF's position in this list is the image index stored as the race in trN field 14.
        Dim files As String() = Directory.GetFiles(INI.imageDir, "*.gif")

        ImageList = New ImageList
        For i As Integer = 0 To files.Length - 1
            ImageList.Images.Add(Image.FromFile(files(i)))
        Next

        Me.tvMix.ImageList = ImageList

    End Sub

    '('20230726
    'ボタンイベント2-完成
    Private Sub btnFin_Click(sender As System.Object, e As System.EventArgs) Handles btnFin.Click
        If tvMix.SelectedNode Is Nothing Then Exit Sub
        Dim Snum As Integer = 0
        Dim Xtmp As Integer = 0
        Dim Ytmp(11) As Integer
        Dim ytmpP As Integer = 0

        ' Panel locations are relative to the current scroll offset, so scrolling back to the
        ' origin first keeps the computed grid positions absolute.
        TreePanel.AutoScrollPosition = New Point(0, 0)
        ' Uses the same slot derivation as TreeWriteAdd and stops at the selected node. Paths are
        ' compared as text, so when two nodes share a full path, the first one in the walk is
        ' marked.
        For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
            Snum = CountChar(allNode.FullPath, "\")
            If Snum <> 0 Then
                If Snum > ytmpP Then
                    Ytmp(Snum) = Ytmp(Snum - 1)
                ElseIf Snum = ytmpP Then
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                Else
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                End If
            End If
            If allNode.FullPath = tvMix.SelectedNode.FullPath Then
                ' Marks the node completed in trN and collapses it; TreePosition then hides the
                ' panels of its descendants.
                trN(Snum, Ytmp(Snum), 10) = 1                   'creatの判定
                tr(Snum, Ytmp(Snum)).Collapse
                tr(Snum, Ytmp(Snum)).BackColor = colorCreat     '完成色に変更
                Exit For
            End If
            ytmpP = Snum
        Next

        ' Layout is suspended while the panels move.
        Me.SuspendLayout()
        TreePosition()
        Me.ResumeLayout()
    End Sub

    '('20230810
    'ボタンイベント3-未完成
    Private Sub btnUnFin_Click(sender As System.Object, e As System.EventArgs) Handles btnUnFin.Click
        If tvMix.SelectedNode Is Nothing Then Exit Sub
        Dim Snum As Integer = 0
        Dim Xtmp As Integer = 0
        Dim Ytmp(11) As Integer
        Dim ytmpP As Integer = 0
        Dim Change As Integer = 0
        ' Depth of the selected node; later nodes deeper than this are its descendants.
        Dim SelectNum As Integer = CountChar(tvMix.SelectedNode.FullPath, "\")
        TreePanel.AutoScrollPosition = New Point(0, 0)
        For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
            Snum = CountChar(allNode.FullPath, "\")
            If Snum <> 0 Then
                If Snum > ytmpP Then
                    Ytmp(Snum) = Ytmp(Snum - 1)
                ElseIf Snum = ytmpP Then
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                Else
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                End If
            End If

            ' Handles the nodes after the selected one. Its descendants are expanded and recolored
            ' unless they are completed themselves, and the first node that is not deeper ends the
            ' walk. This check comes before the match below, so the selected node itself is
            ' handled only by that match.
            If Change = 1 Then
                If Snum > SelectNum Then
                    If trN(Snum, Ytmp(Snum), 10) = 0 Then
                        tr(Snum, Ytmp(Snum)).Expand
                        If trN(Snum, Ytmp(Snum), 5) = 0 Then
                            tr(Snum, Ytmp(Snum)).BackColor = colorNormal
                        Else
                            tr(Snum, Ytmp(Snum)).BackColor = colorDrop
                        End If

                    End If
                Else
                    Exit For
                End If
            End If
            If allNode.FullPath = tvMix.SelectedNode.FullPath Then
                Change = 1
                ' Clears the completed flag; the hidden panels reappear when TreePosition runs.
                trN(Snum, Ytmp(Snum), 10) = 0                   'creatの判定
                tr(Snum, Ytmp(Snum)).Expand
                If trN(Snum, Ytmp(Snum), 5) = 0 Then
                    tr(Snum, Ytmp(Snum)).BackColor = colorNormal
                Else
                    tr(Snum, Ytmp(Snum)).BackColor = colorDrop
                End If
            End If
            ytmpP = Snum
        Next

        Me.SuspendLayout()
        TreePosition()
        Me.ResumeLayout()

    End Sub

    '('20240910
    'ボタンイベント5-表示
    Private Sub btnMonitor_Click(sender As System.Object, e As System.EventArgs) Handles btnMonitor.Click
        Dim Snum As Integer = 0
        Dim Xtmp As Integer = 0
        Dim ytmpP As Integer = 0
        Dim start As Integer = 0

        Try
            ' With no selection this throws, and the empty Catch ignores the click.
            Dim selectname As String = tvMix.SelectedNode.FullPath
            ' Recounts visible rows the way TreePosition does, but reads completion from the
            ' node's background color instead of from trN. It then scrolls so the selected node's
            ' panel sits at the top-left margin: level 2 on row 3 gives (600, 420), which brings
            ' the panel at (650, 470) to (50, 50).
            For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
                Snum = CountChar(allNode.FullPath, "\")
                If Snum <> 0 Then
                    ' Going deeper takes no row; a sibling or a step back up takes one, unless it
                    ' falls inside a completed run.
                    If Snum <= ytmpP Then
                        If Snum = ytmpP Then
                            If Snum <= start Or start = 0 Then
                                Xtmp += 1
                                start = 0
                            End If
                        ElseIf Snum <= start Or start = 0 Then
                            Xtmp += 1
                            start = 0
                        End If
                    End If
                End If
                If start = 0 Then
                    If allNode.BackColor = colorCreat Then
                        start = Snum
                    End If
                End If
                If selectname = allNode.FullPath Then
                    TreePanel.AutoScrollPosition = New Point(Snum * 300, Xtmp * 140)
                    Exit For
                End If
                ytmpP = Snum
            Next
        Catch ex As Exception

        End Try

    End Sub

    '('20240427
    'リフレッシュ
    Private Sub btnRefrash_Click(sender As System.Object, e As System.EventArgs) Handles btnRefrash.Click
        ' The order matters: panel edits go into trN, levels are recomputed, panels show the
        ' results, and then the tree's colors and tooltips follow.
        LevelImport()
        LevelRefrash()
        TreePosition_Level()
        TreeRefrash()
    End Sub

    '('20230811
    'ボタンイベント6-公式変更
    Private Sub btnRecipe_Click(sender As System.Object, e As System.EventArgs) Handles btnRecipe.Click
        If tvMix.SelectedNode Is Nothing Then Exit Sub
        Dim Snum As Integer = 0
        Dim Xtmp As Integer = 0
        Dim Ytmp(11) As Integer
        Dim ytmpP As Integer = 0
        ' Depth of the selected node.
        Dim SelectNum As Integer = CountChar(tvMix.SelectedNode.FullPath, "\")
        TreePanel.AutoScrollPosition = New Point(0, 0)
        For Each allNode As TreeNode In GetAllNodes(tvMix.Nodes)
            Snum = CountChar(allNode.FullPath, "\")
            If Snum <> 0 Then
                If Snum > ytmpP Then
                    Ytmp(Snum) = Ytmp(Snum - 1)
                ElseIf Snum = ytmpP Then
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                Else
                    Xtmp += 1
                    Ytmp(Snum) = Ytmp(Snum) + (2 ^ (fl - Snum))
                End If
            End If

            If allNode.FullPath = tvMix.SelectedNode.FullPath Then
                ' Only an existing core that is not drop-only and whose level is less than 8 can
                ' change its recipe, so its children land at level 8 at most.
                If trN(Snum, Ytmp(Snum), 0) <> "" And trN(Snum, Ytmp(Snum), 5) <> "1" And Snum < 8 Then        'ドロップと未作成コア以外
                    ' Collects the selected core's name, the left child at the same slot and the
                    ' right child half a span further on; at level 1 slot 256 with fl = 9, the
                    ' children are (2, 256) and (2, 384).
                    ChangeCoreName = {trN(Snum, Ytmp(Snum), 0), trN(Snum + 1, Ytmp(Snum), 0), trN(Snum + 1, (Ytmp(Snum) + (2 ^ (fl - (Snum + 1)))), 0)} '1は　←を表　、2は→ですよ
                    ' The dialog receives this form and the same array rather than a copy, so the
                    ' array's entries after it closes are what the children are rebuilt from.
                    Dim tmp As MixChange = New MixChange(Me)
                    tmp.changeList = ChangeCoreName                 'また呼ぶ時は親父の名前も子供の変数もtmpだよ（デフォ）
                    tmp.ShowDialog(Me)                              '表示位置はMe（呼び出し元（それは俺だぜ！））の中央にしてね
                    tmp.Dispose()
                Else
                    MessageBox.Show("このコアは公式変更できません。", "警告")
                    Exit Sub
                End If

                Try
                    ' An empty left name after the dialog ends the handler with the tree
                    ' unchanged.
                    If ChangeCoreName(1) <> "" Then
                        Exit Try
                    Else
                        Exit Sub
                    End If
                Catch ex As Exception
                End Try
                ' Leaves the walk with Snum and Ytmp(Snum) pointing at the selected core.
                Exit For
            End If
            ytmpP = Snum
        Next
        ' The selected core's old subtree is cleared first, so that the slots the new recipe leaves
        ' blank keep neither the levels and flags nor the panels of the cores that stood there.
        For templvl As Integer = Snum + 1 To fl - 1
            ' The span is the selected core's whole slot range; at level 1 slot 256 with fl = 9,
            ' it covers slots 256 to 511 at every deeper level.
            For maindata As Integer = Ytmp(Snum) To Ytmp(Snum) + (2 ^ (fl - Snum)) - 1
                For subdata As Integer = 0 To trN.GetLength(2) - 1
                    trN(templvl, maindata, subdata) = Nothing
                Next
                If myPanel(templvl, maindata) IsNot Nothing Then
                    ' Disposed panels are set to Nothing so that TreeAreaCreat builds fresh ones
                    ' for the new subtree.
                    myPanel(templvl, maindata).Dispose()
                    myPanel(templvl, maindata) = Nothing
                End If
            Next
        Next
        ' tmp 0 rebuilds the left child and its subtree, and tmp 1 rebuilds the right child and
        ' its subtree.
        For tmp As Integer = 0 To 1

            Dim ae1 As Integer = Snum + 1
            ' The right child's slot is the parent's slot plus half the parent's span.
            Dim ae2 As Integer = Ytmp(Snum) + (2 ^ (fl - (Snum + 1))) * tmp
            Dim be2 As Integer = Ytmp(Snum)
            'ここまでorder設定
            Cnt = 0
            'namelist置き換え
            'ここから念力、回復、等限定
            Do Until Me.CoreList(0, Cnt) = ""
                ' Unlike MixRootCreat, the new child gets no CreatLowLevel check. A name with no
                ' recipe row leaves the slot cleared, and its whole subtree is then blanked below.
                If Me.CoreList(0, Cnt) = ChangeCoreName(1 + tmp) Then                               'CSVリストと合致
                    trN(ae1, ae2, 0) = Me.CoreList(0, Cnt)                              'Core名登録
                    trN(ae1, ae2, 1) = Me.CoreList(1, Cnt)                              'Core名登録
                    trN(ae1, ae2, 2) = Me.CoreList(2, Cnt)                              'Core名登録
                    trN(ae1, ae2, 3) = Me.CoreList(3, Cnt)                              'Core名登録
                    trN(ae1, ae2, 4) = Me.CoreList(4, Cnt)                              'Core名登録
                    trN(ae1, ae2, 5) = Me.CoreList(5, Cnt)                              'Core名登録
                    trN(ae1, ae2, 6) = Me.CoreList(6, Cnt)                              'Core名登録
                    trN(ae1, ae2, 7) = (CInt(Me.CoreList(6, Cnt)) + 25).ToString()      '限界レベル
                    trN(ae1, ae2, 8) = 0                                                '育成レベル
                    trN(ae1, ae2, 9) = 0                                                '完成レベル
                    trN(ae1, ae2, 10) = 0                                               '完成確認
                    If tmp = 0 Then
                        ' The inherited EC comes from the selected core's own fields 2 and 4.
                        trN(ae1, ae2, 11) = trN(ae1 - 1, be2, 2)                            '継承EC原料+Changeの部分
                    Else
                        trN(ae1, ae2, 11) = trN(ae1 - 1, be2, 4)
                    End If
                    trN(ae1, ae2, 12) = 0                                               '性別
                    trN(ae1, ae2, 13) = ""                                              'コメント
                    trN(ae1, ae2, 14) = Me.CoreList(7, Cnt)
                    Exit Do
                Else
                    'マッチしなかった
                End If
                Cnt = Cnt + 1                      'カウントインクリメント
            Loop
            ' Refills the child's subtree with the MixRootCreat rules, limited to its span:
            ' maindata and order1 start at the child's slot, and each level has 2^(templvl − ae1 −
            ' 1) parents. For a child at (2, 256) with fl = 9, level 3 gets slots 256 and 320, and
            ' level 4 gets 256, 288, 320 and 352.
            For templvl = ae1 + 1 To fl - 1                           '上から(2^templvl)段分(1からフロアの数-1まで)
                Dim stepValue As Integer = 2 ^ (fl - templvl)      '飛ばす段数の変数(フロアの数-段数)
                Dim maindata As Integer = ae2                           '各段の何段目か

                Dim order1 As Integer = ae2                        '上需要数
                Dim subv As Integer = 2 ^ (fl - templvl + 1)        '前の段から子を算出する変数

                For subdata As Double = 0 To (2 ^ (templvl - ae1 - 1)) - 1
                    If trN(templvl - 1, order1, 0) <> "" And trN(templvl - 1, order1, 5) = "0" Then       'one
                        Dim CorePreSearch As Integer = 1
                        Dim CoreSearch As Integer = 1
                        Cnt = 0
                        Do Until Me.CoreList(0, Cnt) = ""
                            If Me.CoreList(0, Cnt) = trN(templvl - 1, order1, 1) Then   'CSVリストと合致
                                CoreSearch = 0
                                If CDbl(Me.CoreList(6, Cnt)) >= CreatLowLevel Then
                                    trN(templvl, maindata, 0) = Me.CoreList(0, Cnt)      'Core名登録
                                    trN(templvl, maindata, 1) = Me.CoreList(1, Cnt)      'Core名登録
                                    trN(templvl, maindata, 2) = Me.CoreList(2, Cnt)      'Core名登録
                                    trN(templvl, maindata, 3) = Me.CoreList(3, Cnt)      'Core名登録
                                    trN(templvl, maindata, 4) = Me.CoreList(4, Cnt)      'Core名登録
                                    trN(templvl, maindata, 5) = Me.CoreList(5, Cnt)      'Core名登録
                                    trN(templvl, maindata, 6) = Me.CoreList(6, Cnt)      'Core名登録
                                    trN(templvl, maindata, 7) = CDbl(Me.CoreList(6, Cnt)) + 25   '限界レベル
                                    trN(templvl, maindata, 8) = 0                        '育成レベル
                                    trN(templvl, maindata, 9) = 0                        '完成レベル
                                    trN(templvl, maindata, 10) = 0                       '完成確認
                                    trN(templvl, maindata, 11) = trN(templvl - 1, order1, 2) '継承EC原料
                                    trN(templvl, maindata, 12) = 0                       '性別
                                    trN(templvl, maindata, 13) = ""                      'コメント
                                    trN(templvl, maindata, 14) = Me.CoreList(7, Cnt)
                                Else
                                    trN(templvl, maindata, 0) = ""
                                    CorePreSearch = 0
                                End If
                                Exit Do
                            End If
                            Cnt = Cnt + 1              'カウントインクリメント
                        Loop
                        If CoreSearch <> 0 Then             '合致なしならブランクに
                            trN(templvl, maindata, 0) = ""
                        End If
                        maindata = maindata + stepValue

                        CoreSearch = 1
                        If CorePreSearch <> 0 Then             '子コアが作成出来なければブランクに
                            Cnt = 0
                            Do Until Me.CoreList(0, Cnt) = ""
                                If Me.CoreList(0, Cnt) = trN(templvl - 1, order1, 3) Then   'CSVリストと合致
                                    CoreSearch = 0
                                    trN(templvl, maindata, 0) = Me.CoreList(0, Cnt)      'Core名登録
                                    trN(templvl, maindata, 1) = Me.CoreList(1, Cnt)      'Core名登録
                                    trN(templvl, maindata, 2) = Me.CoreList(2, Cnt)      'Core名登録
                                    trN(templvl, maindata, 3) = Me.CoreList(3, Cnt)      'Core名登録
                                    trN(templvl, maindata, 4) = Me.CoreList(4, Cnt)      'Core名登録
                                    trN(templvl, maindata, 5) = Me.CoreList(5, Cnt)      'Core名登録
                                    trN(templvl, maindata, 6) = Me.CoreList(6, Cnt)      'Core名登録
                                    trN(templvl, maindata, 7) = CDbl(Me.CoreList(6, Cnt)) + 25   '限界レベル
                                    trN(templvl, maindata, 8) = 0                        '育成レベル
                                    trN(templvl, maindata, 9) = 0                        '完成レベル
                                    trN(templvl, maindata, 10) = 0                       '完成確認
                                    trN(templvl, maindata, 11) = trN(templvl - 1, order1, 4)  '継承EC原料
                                    trN(templvl, maindata, 12) = 0                       '性別
                                    trN(templvl, maindata, 13) = ""                      'コメント
                                    trN(templvl, maindata, 14) = Me.CoreList(7, Cnt)
                                    Exit Do
                                End If
                                Cnt = Cnt + 1              'カウントインクリメント
                            Loop
                        End If
                        If CoreSearch <> 0 Then
                            trN(templvl, maindata, 0) = ""        'CSVリストと合致しない場合ブランク
                        End If
                        maindata = maindata + stepValue
                    Else
                        trN(templvl, maindata, 0) = ""      'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue
                        trN(templvl, maindata, 0) = ""      'CSVリストと合致しない場合ブランク
                        maindata = maindata + stepValue
                    End If
                    order1 = order1 + subv
                Next
            Next
        Next

        ' Rebuilds the whole TreeView from trN and colors it. TreeWriteAdd then creates panels
        ' only for the new slots, and TreePosition moves every panel into its new row.
        TreeViewPreview()

        TreeRefrash()
        TreeWriteAdd()
        TreePosition()
        tvMix.Nodes.Item(0).EnsureVisible()

    End Sub

    '('20240427
    '逆算ボタン
    Private Sub btnLevelCal_Click(sender As System.Object, e As System.EventArgs) Handles btnLevelCal.Click
        Try
            ' The confirmation defaults to No.
            Dim result As DialogResult = MessageBox.Show("逆算を行う場合、既に登録している育成レベルなどは上書きされます。本当に実行しても宜しいですか？", "警告", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
            If result = DialogResult.Yes Then
                ' Suppresses NumericUpDown_ValueChanged while the training boxes are written
                ' below.
                CreatLevelCalFlag = 1
                ' The root's completion target becomes its training target; each level then works
                ' out its children's training levels from the parent's training box.
                myText(0, 0, 2).Value = myText(0, 0, 3).Value
                ' Works top-down: a child's training box, written when its parent's target is met,
                ' becomes the target for that child's own children on the next level.
                For templvl = 1 To fl - 1
                    Dim m1 As Integer
                    Dim maindata As Integer = 0
                    For count As Double = 0 To (2 ^ (templvl - 1)) - 1
                        '適切かは不明(calcu)
                        m1 = maindata + (2 ^ (fl - templvl))
                        ' Needs an existing parent that is not drop-only and a left child with a
                        ' limit value.
                        If trN(templvl - 1, maindata, 0) <> "" And trN(templvl - 1, maindata, 5) = "0" And trN(templvl, maindata, 7) <> "" Then
                            ' Both children restart from limit = base + 25, training = base and
                            ' completion 0.
                            trN(templvl, maindata, 7) = CInt(trN(templvl, maindata, 6)) + 25
                            trN(templvl, maindata, 8) = CInt(trN(templvl, maindata, 6))
                            trN(templvl, maindata, 9) = 0

                            trN(templvl, m1, 7) = CInt(trN(templvl, m1, 6)) + 25
                            trN(templvl, m1, 8) = CInt(trN(templvl, m1, 6))
                            trN(templvl, m1, 9) = 0

                            ' Takes at most 50 single steps. Each step either stops, once the
                            ' pair's CreatLevel reaches the parent's target, or raises the lower
                            ' training level by 1 (the left one on a tie), switching to the other
                            ' child when the lower one is at its limit. With base 30 and limit 55
                            ' on both sides and a target of 40: (30, 30) gives 35, and after
                            ' alternating raises (34, 33) gives 39 and (34, 34) gives 40.
                            For swich As Integer = 0 To 49
                                If (CreatLevel(trN(templvl, maindata, 8), trN(templvl, maindata, 7), trN(templvl, m1, 8), trN(templvl, m1, 7))) >= CDec(myText(templvl - 1, maindata, 2).Value) Then
                                    ' When the target is met, the parent's own training is set to
                                    ' 0, so LevelRefrash counts its completion level, or its base
                                    ' level if that is higher, and the children's training levels
                                    ' go into their boxes.
                                    myText(templvl - 1, maindata, 2).Value = 0
                                    trN(templvl - 1, maindata, 8) = "0"
                                    myText(templvl, maindata, 2).Value = CInt(trN(templvl, maindata, 8))
                                    myText(templvl, m1, 2).Value = CInt(trN(templvl, m1, 8))
                                    Exit For
                                Else
                                    If CInt(trN(templvl, maindata, 8)) <= CInt(trN(templvl, m1, 8)) Then
                                        If CInt(trN(templvl, maindata, 8)) < CInt(trN(templvl, maindata, 7)) Then
                                            trN(templvl, maindata, 8) = CInt(trN(templvl, maindata, 8)) + 1
                                        Else
                                            trN(templvl, m1, 8) = CInt(trN(templvl, m1, 8)) + 1
                                        End If
                                    ElseIf CInt(trN(templvl, m1, 8)) < CInt(trN(templvl, m1, 7)) Then
                                        trN(templvl, m1, 8) = CInt(trN(templvl, m1, 8)) + 1
                                    Else
                                        trN(templvl, maindata, 8) = CInt(trN(templvl, maindata, 8)) + 1
                                    End If
                                End If
                            Next
                        End If
                        ' Moves to the next parent, one parent spacing further on.
                        maindata = maindata + (2 ^ (fl - templvl + 1))
                    Next
                Next
                ' After the write-backs, the usual recompute runs once.
                LevelRefrash()
                TreePosition_Level()
                TreeRefrash()
            Else
                '"いいえ"が選択された場合の処理
            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "エラー")
        Finally
            ' The flag is cleared on every path, including Exit Sub and errors.
            CreatLevelCalFlag = 0
        End Try
    End Sub

    '('20230805
    'コア読み込み
    Private Sub 開くToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        ' Allows one tree per run: open and create both refuse once CreatFlag is 1.
        If CreatFlag = 0 Then
            Dim openFileDialog1 As New OpenFileDialog()                             'OpenFileDialogクラスのインスタンスを作成
            openFileDialog1.FileName = ""                                           'デフォルトのファイル名を空にする
            openFileDialog1.InitialDirectory = INI.strPath & "\" & "Recipe\"        'デフォルトトレシピのPATHを表示
            openFileDialog1.Filter = "DATファイル(*.dat;)|*.datl;*.dat"            'ファイルフィルタ
            openFileDialog1.FilterIndex = 1                                         'はじめのファイルフィルタを選択
            openFileDialog1.Title = "開くファイルを選択してください"                       'タイトル
            openFileDialog1.RestoreDirectory = True                                 '開く前のカレントディレクトリを復元
            openFileDialog1.CheckFileExists = True                                  '存在しないファイルが指定された場合は警告を表示する
            openFileDialog1.CheckPathExists = True                                  '存在しないパスが指定 “存在しないパスが指定されました。”の警告を表示する

            If openFileDialog1.ShowDialog() = DialogResult.OK Then

                RecipePath = openFileDialog1.FileName           'トレシピの読み込みを行います

                pbCreat.Visible = True
                pbCreat.Maximum = 100
                pbCreat.Value = 0
                Me.SuspendLayout()
                ' Loads trN, computes levels, builds the nodes, then creates and positions the
                ' panels; progress goes to 5, 10, 15, then 80 and 100.
                RecipeImport()
                ' This node is replaced when TreeViewPreview clears and rebuilds the TreeView.
                tr(0, 0) = tvMix.Nodes.Add(trN(0, 0, 0))        'タグにCore名を登録
                pbCreat.Value += 5
                ' LevelRefrash runs before the TreeView is built so that colors and panels show
                ' the computed completion levels.
                LevelRefrash()
                pbCreat.Value += 5
                TreeViewPreview()
                pbCreat.Value += 5
                TreeWriteAdd()
                pbCreat.Value = 80
                TreePosition()
                pbCreat.Value += 20
                tvMix.Nodes.Item(0).EnsureVisible()
                pbCreat.Value = pbCreat.Maximum
                Me.ResumeLayout()
                MessageBox.Show("ツリーの読み込みが完了しました。", "通知")
                pbCreat.Visible = False

                ' Set only after a complete load.
                CreatFlag = 1
            End If
        Else
            MessageBox.Show("アプリケーションを再起動してから開いてください。", "案内")
        End If
    End Sub

    '('20230805
    '名前を付けて保存
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        ' Requires a root core.
        If trN(0, 0, 0) <> "" Then
            Dim saveFileDialog1 As New SaveFileDialog()             'SaveFileDialogクラスのインスタンスを作成
            saveFileDialog1.FileName = trN(0, 0, 0) & ".dat"        'デフォルトではルートのコア名を表示
            saveFileDialog1.InitialDirectory = INI.strPath & "\" & "Recipe\"            'デフォルトトレシピのPATHを表示
            saveFileDialog1.Filter = "DATファイル(*.dat;)|*.datl;*.dat"  'ファイルフィルタ
            saveFileDialog1.FilterIndex = 1                         'はじめのファイルフィルタを選択
            saveFileDialog1.Title = "保存先のファイルを選択してください"  'タイトル
            saveFileDialog1.RestoreDirectory = True                 '開く前のカレントディレクトリを復元
            saveFileDialog1.OverwritePrompt = True                  '上書き時警告
            saveFileDialog1.CheckPathExists = True                  '存在しないパスが指定 “存在しないパスが指定されました。”の警告を表示する
            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                RecipePath = saveFileDialog1.FileName               'トレシピの書き込みを行います

                ' Panel edits are read back, and levels are recomputed and shown before writing,
                ' so the file holds the same values the panels show.
                CommentImport()
                LevelImport()
                LevelRefrash()
                TreePosition_Level()
                TreeRefrash()
                RecipeExport()
            End If
        Else
            MessageBox.Show("ツリーが作成されていません。", "警告")
        End If
    End Sub

    '('20230805
    '上書き保存
    Private Sub 上書き保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click
        ' RecipePath is set by open and by save-as.
        If RecipePath <> "" Then
            'ここからデータ書き込み
            CommentImport()
            LevelImport()
            LevelRefrash()
            TreePosition_Level()
            TreeRefrash()
            RecipeExport()
        Else
            MessageBox.Show("上書き可能なファイルが存在しません。", "警告")
        End If
    End Sub

    '('20230805
    '終了
    Private Sub 終了ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Close()
    End Sub

    '('20250226
    'ツリー作成呼び出し
    Private Sub ツリー作成ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ツリー作成ToolStripMenuItem.Click
        If CreatFlag = 0 Then
            ' Cleared so that a dialog closed without a choice leaves it empty.
            CreatCoreName = ""

            Dim tmp As MixTreeCreat = New MixTreeCreat             'また呼ぶ時は親父の名前も子供の変数もtmpだよ（デフォ）
            tmp.ShowDialog(Me)                                  '表示位置はMe（呼び出し元（それは俺だぜ！））の中央にしてね
            tmp.Dispose()
            Try
                If CreatCoreName <> "" Then
                    pbCreat.Visible = True
                    pbCreat.Maximum = 100
                    pbCreat.Value = 0
                    ' Follows the same pipeline as opening a file, with MixRootCreat filling trN
                    ' instead of the file. Any error is swallowed and CreatFlag stays 0.
                    Initial()
                    Me.SuspendLayout()
                    MixRootCreat()
                    pbCreat.Value += 5
                    LevelRefrash()
                    pbCreat.Value += 5
                    TreeViewPreview()
                    pbCreat.Value += 5
                    TreeWriteAdd()
                    pbCreat.Value = 80
                    TreePosition()
                    pbCreat.Value += 20
                    tvMix.Nodes.Item(0).EnsureVisible()
                    pbCreat.Value = pbCreat.Maximum
                    Me.ResumeLayout()
                    MessageBox.Show("ツリーが完成しました。", "通知")
                    pbCreat.Visible = False
                    CreatFlag = 1
                End If
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("アプリケーションを再起動してから作成してください。", "案内")
        End If
    End Sub

    '('20230804
    'MIX公式呼び出し
    Private Sub MIX公式ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MIX公式ToolStripMenuItem.Click
        ' Opens a new modeless window on each click.
        Dim tmp As CoreList = New CoreList
        tmp.Show(Me)
    End Sub

    '('20240918
    'MIX計算機呼び出し
    Private Sub MIX計算機ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles MIX計算機ToolStripMenuItem1.Click
        Dim tmp As MixCalculator = New MixCalculator
        tmp.Show(Me)
    End Sub

    '('20240916
    '必要コア抽出
    Private Sub 必要コア抽出ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 必要コア抽出ToolStripMenuItem.Click
        Try
            ' Fills creatList first; the window receives that array itself, so a later extraction
            ' clears and refills what it holds.
            TreePosition_CoreList()
            Dim tmp As NeedCoreList = New NeedCoreList(Me)
            tmp.needList = creatList
            tmp.Show(Me)
        Catch ex As Exception
        End Try
    End Sub

    '('20240916
    '装備素材コアリスト
    Private Sub 装備素材コアToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 装備素材コアToolStripMenuItem.Click
        Dim tmp As GearList = New GearList
        tmp.Show(Me)
    End Sub

    '('20230809
    'マニュアル
    Private Sub マニュアルToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles マニュアルToolStripMenuItem.Click
        ' The 120 in this text matches ListLowLevel.
        MessageBox.Show("[ファイル]
開く：過去に作成したツリーを表示できます。
名前を付けて保存：作成したツリーを名前を付けて保存できます。
上書き保存：「開く」、もしくは「名前を付けて保存」で作成したファイルを
上書きできます。

終了：このアプリケーションを終了します。

[作成]
ツリー作成：ミックスツリーを作成できます。

MIX公式：MIX公式を登録及び削除、変更ができます。

[ツール]
MIX計算機：完成レベルの計算ができます。
必要コア抽出：完成になっていない120Lv以下のコアもしくは、
ドロップ限定コアが表示されます。

", "マニュアル")
    End Sub

    '('20230809
    'バージョン
    Private Sub バージョンToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles バージョンToolStripMenuItem.Click
        MessageBox.Show("Version 1.1.3
Creater:renlavia

[変更履歴]
2025/02/26 作成開始
2025/03/04 必要コア抽出の実装
2025/03/10 必要コア抽出のプログラム修正
　　　　　 MIX公式のソート機能実装
　　　　　 設定画面の作成
　　　　　 ※ 階層設定、表示設定関連
2025/03/11 ツリーに種族画像の差し込み
2025/03/28 最低レベル表示部の不具合修正
2025/04/30 ツリー欄をかざすと完成Lv,育成Lv,性別が見えるように修正
2025/05/16 アプリケーションをどのPATHでも動作するように相対PATHに変更
2025/05/30 完成レベルからの逆算機能を実装
2025/05/30 性別の色分け
2025/09/01 公式変更機能の実装
　　　　　 必要コアリストにドロ限表示追加
2025/09/04 公式変更機能の不具合修正
2026/01/06 公式変更時にEC種別が消えるバグを修正
2026/09/21 MIX公式をWebからアップロードできるように変更
2026/09/21 レシピをアップロード・ダウンロードできる機能を追加

", "バージョン")
    End Sub

    '('20250310
    '設定メニュー
    Private Sub 設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 設定ToolStripMenuItem.Click
        Dim tmp As Setup = New Setup
        tmp.ShowDialog(Me)
        ' Settings are reread after the dialog closes; fl changes only while no tree has been
        ' built.
        tmp.Dispose()
        '設定値を取得
        SetupImport()
    End Sub

    '('20240427
    '数値変更イベント
    Private Sub NumericUpDown_ValueChanged(sender As System.Object, e As System.EventArgs)
        'イベントを実行するコード
        If CreatLevelCalFlag = 0 Then
            ' Runs the same recompute as the refresh button on each limit or training edit.
            LevelImport()
            LevelRefrash()
            TreePosition_Level()
            TreeRefrash()
        End If
    End Sub

    'MIX公式をWebから取得
    Private Async Sub CoreListAPIImport()
        ' Adds the columns in CoreList column order, 0 to 7; this method is called once, at load.
        dt.Columns.Add("作成コア", GetType(String))
        dt.Columns.Add("メインコア", GetType(String))
        dt.Columns.Add("メインEC", GetType(String))
        dt.Columns.Add("サブコア", GetType(String))
        dt.Columns.Add("サブEC", GetType(String))
        dt.Columns.Add("ドロ限定", GetType(String))
        dt.Columns.Add("基本Lv", GetType(String))
        dt.Columns.Add("種族", GetType(String))

        ' 前回の更新日時を取得
        Dim lastUpdate As String = ""
        Try
            If File.Exists(INI.CoreListImportLogPath) Then
                ' The stored timestamp; it stays empty when no log exists and is then sent as an
                ' empty last_update.
                lastUpdate = File.ReadAllText(INI.CoreListImportLogPath, System.Text.Encoding.UTF8).Trim()
            End If
        Catch ex As Exception
        End Try

        ' The timestamp is escaped because it can contain spaces, slashes and colons.
        Dim url As String = String.Format("{0}?last_update={1}", INI.API_GET_CORES_URL, Uri.EscapeDataString(lastUpdate))
        Using client As New HttpClient()
            Try
                Dim response As HttpResponseMessage = Await client.GetAsync(url)
                response.EnsureSuccessStatusCode()
                Dim json As String = Await response.Content.ReadAsStringAsync()
                Dim result As JObject = JObject.Parse(json)

                ' 最新なら保存済みのリストを読み込む
                If result("status")?.ToString() = "uptodate" Then
                    CoreListImport()
                    Return
                End If

                ' If the user declines, the cached file is still loaded below and the timestamp is
                ' not advanced.
                If MessageBox.Show("MIX公式が更新されています。更新しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim data As JArray = CType(result("data"), JArray)
                    ' Replaces all rows, so the file written next holds only the downloaded list.
                    dt.Rows.Clear()
                    For Each item As JObject In data
                        Dim dropFlag As String
                        ' The drop flag may arrive as 1 or true; it is normalized to the "1" or
                        ' "0" text the tree code compares against.
                        If item("is_drop_exclusive")?.ToString() = "1" OrElse item("is_drop_exclusive")?.ToString().ToLower() = "true" Then
                            dropFlag = "1"
                        Else
                            dropFlag = "0"
                        End If
                        ' A missing field yields Nothing, which the table stores as DBNull and
                        ' CoreListExport writes as "".
                        dt.Rows.Add(item("craft_core")?.ToString(), item("main_core")?.ToString(), item("main_item")?.ToString(), item("sub_core")?.ToString(), item("sub_item")?.ToString(), dropFlag, item("base_level")?.ToString(), item("race")?.ToString())
                    Next
                    ' CoreListExport logs the server's timestamp when one is present, and
                    ' otherwise the current time.
                    Dim lastUpdated As String = If(result("last_updated") IsNot Nothing, result("last_updated").ToString(), "")
                    CoreListExport(lastUpdated)
                    MessageBox.Show("最新データに更新されました。")
                End If
                ' CoreList is filled from the file, never directly from dt.
                CoreListImport()
            Catch ex As Exception
                ' A network or parse error skips CoreListImport, so CoreList stays empty and
                ' MixRootCreat finds no root core.
                MessageBox.Show("通信エラーが発生しました: " & ex.Message)
            End Try
        End Using
    End Sub
End Class
