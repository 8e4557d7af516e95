' Keeps a grid of core recipes backed by a DataTable whose eight text columns are saved to a
' binary DAT file and can be refreshed from a web API. On load, the grid columns are built first
' and then the DAT file is read into the table. The update button fetches JSON records, replaces
' the table contents and writes them back through the export routine. The table, the file and the
' API all map fields by position 0 to 7, so the column order set up for the grid ties the three
' together. A separate log file holds the last update stamp, which is sent to the server so it can
' reply that the data is already current.
Imports System.IO
Imports System.Net.Http
Imports Newtonsoft.Json.Linq

Public Class CoreList
    ''' <summary>
    ''' dt(データテーブル)を初期化
    ''' </summary>
    Dim dt As New DataTable

    ''' <summary>
    ''' データグリッドのデザインを変更する
    ''' </summary>
    Private Sub dgvViewSetting()
        Dim colIndex As Integer

        dgvList.Columns.Clear()
        dt.Columns.Clear()
        ' Import and export read and write fields by index 0 to 7, and the API import adds values
        ' in this same order, so this column order must not change on its own.
        dt.Columns.Add("作成コア", GetType(String))
        dt.Columns.Add("メインコア", GetType(String))
        dt.Columns.Add("メインEC", GetType(String))
        dt.Columns.Add("サブコア", GetType(String))
        dt.Columns.Add("サブEC", GetType(String))
        dt.Columns.Add("ドロ限定", GetType(String))
        dt.Columns.Add("基本Lv", GetType(String))
        dt.Columns.Add("種族", GetType(String))

        ' Binding creates text columns automatically, and the code below restyles them by name.
        dgvList.DataSource = dt

        With dgvList
            .Columns("メインEC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("サブEC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("種族").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("基本Lv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim checkColumn As New DataGridViewCheckBoxColumn
            checkColumn.DataPropertyName = "ドロ限定"
            checkColumn.HeaderText = "ドロ限定"
            checkColumn.Name = "ドロ限定"
            checkColumn.TrueValue = "1"
            checkColumn.FalseValue = "0"
            checkColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The index is read before removal so the checkbox lands in the same display position,
            ' between サブEC and 基本Lv.
            colIndex = .Columns("ドロ限定").Index
            .Columns.Remove("ドロ限定")
            .Columns.Insert(colIndex, checkColumn)

            .Columns("作成コア").Width = 150
            .Columns("メインコア").Width = 150
            .Columns("メインEC").Width = 60
            .Columns("サブコア").Width = 150
            .Columns("サブEC").Width = 60
            .Columns("ドロ限定").Width = 60
            .Columns("基本Lv").Width = 60
            .Columns("種族").Width = 60
        End With
    End Sub

    ''' <summary>
    ''' COREデータをインポートする
    ''' </summary>
    Private Sub CoreListImport()
        ''' <remarks>
        ''' INI.CoreListPath にファイルがある場合、データをロードする
        ''' </remarks>
        If File.Exists(INI.CoreListPath) Then
            dt.Rows.Clear()
            ' VB array bounds are inclusive, so this holds 11 fields by 10001 rows. The file is
            ' read in column-major order: field 0 for every row, then field 1, and so on.
            Dim CoreList(10, 10000) As String
            Dim row As Integer
            Dim column As Integer

            Try
                'DATファイルを読み込む
                Using br As New BinaryReader(File.Open(INI.CoreListPath, FileMode.Open))
                    ' 読み込み対象のバイナリーファイルを開ける
                    For column = 0 To CoreList.GetLength(0) - 1
                        For row = 0 To CoreList.GetLength(1) - 1
                            ' Each entry is a length-prefixed string as written by BinaryWriter.
                            ' Once the stream is used up, the remaining slots stay Nothing.
                            If br.BaseStream.Position < br.BaseStream.Length Then
                                CoreList(column, row) = br.ReadString()
                                ' 文字列を読み込む
                            End If
                        Next
                    Next
                End Using

                '読み込んだ配列をdtに追記
                Dim i As Integer
                For i = 0 To CoreList.GetLength(1) - 1
                    ' 空なら読み込み終了
                    If String.IsNullOrEmpty(CoreList(0, i)) Then
                        ' The first row with an empty first field ends the load, so no rows after
                        ' that point are shown.
                        Exit For
                    End If
                    ' 対象のテキストを6列目でtrueだとcheckboxをtrue
                    Dim val6 As String = CoreList(5, i)
                    ' Treats "true" in any case, or "1", as checked and turns everything else,
                    ' including Nothing, into "0". This matches the checkbox's TrueValue and
                    ' FalseValue.
                    If val6 IsNot Nothing AndAlso (val6.ToLower() = "true" OrElse val6 = "1") Then
                        val6 = "1"
                    Else
                        val6 = "0"
                    End If

                    'datatableに行を追加して表示
                    dt.Rows.Add(CoreList(0, i), CoreList(1, i), CoreList(2, i), CoreList(3, i), CoreList(4, i), val6, CoreList(6, i), CoreList(7, i))
                Next
            Catch ex As Exception
                MessageBox.Show("DATファイルの読み込みに失敗しました: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' データグリッドの内容をDATファイルに出力
    ''' </summary>
    Private Sub CoreListExport(Optional dbLastUpdateStr As String = "")
        ''' <remarks>
        ''' INI.CoreListPathに出力
        ''' </remarks>
        dgvList.EndEdit()
        ' Uses the same 11 by 10001 layout as the import. Only fields 0 to 7 are filled; the rest
        ' are written as empty strings.
        Dim CoreList(10, 10000) As String
        Dim row As Integer
        Dim column As Integer
        Dim dataRow As DataRow

        '行ごとに書き込み
        For row = 0 To dt.Rows.Count - 1
            ' At most 10000 table rows (indices 0 to 9999) are saved.
            If row >= 10000 Then Exit For
            dataRow = dt.Rows(row)
            If dataRow.RowState <> DataRowState.Deleted Then
                For column = 0 To 7
                    ' DBNull becomes an empty string so every slot can be written.
                    CoreList(column, row) = If(dataRow(column) Is DBNull.Value, "", dataRow(column).ToString())
                Next
            End If
        Next

        'DATファイル書き込み
        Try
            Using bw As New BinaryWriter(File.Open(INI.CoreListPath, FileMode.Create))
                ' Writes every slot, filled or not, so the file always holds 11 × 10001 = 110011
                ' strings in the column-major order the import reads back.
                For column = 0 To CoreList.GetLength(0) - 1
                    For row = 0 To CoreList.GetLength(1) - 1
                        If String.IsNullOrEmpty(CoreList(column, row)) Then
                            bw.Write("")
                        Else
                            bw.Write(CoreList(column, row))
                        End If
                    Next
                Next
            End Using
        Catch ex As Exception
            MessageBox.Show("DATファイルの書き出しに失敗しました: " & ex.Message)
            ' Returns before touching the log, so the stored update stamp does not advance when
            ' the data file failed to write.
            Exit Sub
        End Try

        ' DB上の最終更新日時をログに書き込む
        ' （値が渡されていればそれを使用し、なければ現在時刻を使用）
        Dim lastUpdate As String = If(Not String.IsNullOrWhiteSpace(dbLastUpdateStr),
                                      dbLastUpdateStr,
                                      DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss"))
        Try
            ' The API import sends this stamp as last_update on the next refresh.
            File.WriteAllText(INI.CoreListImportLogPath, lastUpdate, System.Text.Encoding.UTF8)
        Catch ex As Exception
            MessageBox.Show("ログ書き出しに失敗しました。")
        End Try
    End Sub

    ''' <summary>
    ''' コア名からデータテーブルをフィルタするイベント
    ''' </summary>
    Private Sub txtCoreName_TextChanged(sender As Object, e As EventArgs) Handles txtCoreName.TextChanged
        Dim view As DataView = dt.DefaultView
        ' Doubling single quotes keeps the typed text inside the quoted filter literal.
        Dim searchText As String = txtCoreName.Text.Replace("'", "''") ' シングルクォート対策
        ' Brackets make [, ], * and % match as themselves in LIKE.
        searchText = System.Text.RegularExpressions.Regex.Replace(searchText, "[\[\]*%]", "[$0]")

        ' The escaped text is matched as a substring of 作成コア, メインコア or サブコア. For example, input
        ' a%b becomes LIKE '%a[%]b%' in each of the three clauses.
        view.RowFilter = String.Format("作成コア LIKE '%{0}%' OR メインコア LIKE '%{1}%' OR サブコア LIKE '%{2}%'", searchText, searchText, searchText)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        CoreListAPIImport()
    End Sub

    ''' <summary>
    ''' フォームのロードイベント
    ''' </summary>
    Private Sub CoreList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvViewSetting()
        ' The columns must exist before the import adds rows, because dgvViewSetting clears and
        ' rebuilds the table's columns.
        CoreListImport()
    End Sub

    ''' <summary>
    ''' Runs as Async Sub, so the click handler returns at once. Failures of the request, the status
    ''' check and the parsing are caught and shown in a message box.
    ''' </summary>
    Private Async Sub CoreListAPIImport()
        ' CoreListImportLogPath に記録された日時を取得してサーバーに渡す
        Dim logText As String = ""
        Try
            If File.Exists(INI.CoreListImportLogPath) Then
                logText = File.ReadAllText(INI.CoreListImportLogPath, System.Text.Encoding.UTF8).Trim()
            End If
        Catch
        End Try
        ' If the log is missing or unreadable, an empty last_update value is sent.
        Dim requestUrl As String = $"{INI.API_GET_CORES_URL}?last_update={Uri.EscapeDataString(logText)}"

        Using client As New HttpClient()
            Try
                Dim response As HttpResponseMessage = Await client.GetAsync(requestUrl)
                response.EnsureSuccessStatusCode()

                Dim jsonString As String = Await response.Content.ReadAsStringAsync()
                Dim responseObject As JObject = JObject.Parse(jsonString)
                ' A missing status gives Nothing, and processing continues to the data array.
                Dim statusString As String = responseObject("status")?.ToString()

                ' --- データに差分がない場合は終了 ---
                If statusString = "uptodate" Then
                    MessageBox.Show("データは最新です。")
                    Exit Sub
                End If

                ' The table is cleared only after the request succeeded and the status was
                ' checked, so an "uptodate" reply or a failed request keeps the current rows.
                Dim dataArray As JArray = CType(responseObject("data"), JArray)

                ' コアテーブルをクリア
                dt.Rows.Clear()

                ' Each JSON object becomes one row. A missing key gives Nothing for that cell
                ' through the ?. operator.
                For Each coreData As JObject In dataArray
                    ' ドロップ限定(Int,string)を0or1(String)に変換
                    Dim dropExclusiveString As String
                    ' Accepts either the value 1 or true. A JSON boolean converts to the string
                    ' "True", which is why the lowercase comparison is needed.
                    If coreData("is_drop_exclusive")?.ToString() = "1" OrElse
                       coreData("is_drop_exclusive")?.ToString().ToLower() = "true" Then
                        dropExclusiveString = "1"
                    Else
                        dropExclusiveString = "0"

                    End If

                    ' テーブルに追加
                    dt.Rows.Add(
                    coreData("craft_core")?.ToString(),
                    coreData("main_core")?.ToString(),
                    coreData("main_item")?.ToString(),
                    coreData("sub_core")?.ToString(),
                    coreData("sub_item")?.ToString(),
                    dropExclusiveString,
                    coreData("base_level")?.ToString(),
                    coreData("race")?.ToString()
                    )
                Next

                ' データを同期
                Dim dbLastUpdate As String = If(responseObject("last_updated") IsNot Nothing,
                                               responseObject("last_updated").ToString(), "")
                ' Saves the refreshed table and records the server's last_updated value. If the
                ' server sent none, the current time is recorded instead.
                CoreListExport(dbLastUpdate)

                MessageBox.Show("最新データに更新されました。")

            Catch ex As Exception
                MessageBox.Show("通信エラーが発生しました: " & ex.Message)
            End Try
        End Using
    End Sub

End Class
