' Loads a binary table of cores when the form opens, fills the core combo box with the distinct
' names, and on button click looks up the chosen core's main and sub cores to seed four numeric
' inputs. Any change to those inputs recomputes the mix level and colors it against the chosen
' core's limit level. CoreList, CoreName, Cnt and mv/mm/sv/sm are shared form state, so the import
' must run before the combo box is filled or any lookup is made.
Imports System.IO

Public Class MixCalculator
    '***コアリスト変数***
    Dim CoreList(10, 10000) As String
    '***コア名称リスト重複あり***
    Dim CoreNameAll(10000) As String
    '***コア名称リスト重複なし***
    Dim CoreName(10000) As String
    ''' <summary>
    ''' Shared loop counter that both CoreComboBox and MixRootCreat reset and reuse.
    ''' </summary>
    Dim Cnt As Integer

    ''' <summary>
    ''' Cached input values read by LebelCalculator; each ValueChanged handler updates one of them.
    ''' </summary>
    Dim mv As Integer
    Dim mm As Integer
    Dim sv As Integer
    Dim sm As Integer
    '***INIファイルからデータインポート***
    Private Sub CoreListImport()
        Dim b As Integer
        Dim CoreCnt As Integer
        Dim cnt1 As Integer

        If File.Exists(INI.CoreListPath) = True Then

            b = 0
            '***バイナリーで取得***
            Using ObjBr As New BinaryReader(File.Open(INI.CoreListPath, FileMode.Open))
                cnt1 = 0
                CoreCnt = 0

                ' Reads 11 fields for each of 10001 entries, field-major, so the file must hold
                ' that many strings in that order or ReadString throws EndOfStreamException.
                For cnt1 = 0 To CoreList.GetLength(0) - 1
                    For CoreCnt = 0 To CoreList.GetLength(1) - 1
                        CoreList(cnt1, CoreCnt) = ObjBr.ReadString()
                        '***コア名称の取得***
                        If cnt1 = 5 And CoreList(cnt1, CoreCnt) <> "1" Then
                            CoreNameAll(b) = CoreList(0, CoreCnt)
                            b = b + 1
                        End If
                    Next
                Next
            End Using

        End If
        '***重複なし配列を作成***
        CoreName = CoreNameAll.Distinct.ToArray

    End Sub

    '***コアコンボボックス追加***
    Private Sub CoreComboBox()

        cbCreatCore.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cbCreatCore.AutoCompleteSource = AutoCompleteSource.ListItems

        Try
            With cbCreatCore
                For Cnt = 0 To CoreName.Count - 3 'count - 3で空白カウント内には処理を行わない様にとどめている
                    .Items.Add(CoreName(Cnt)) '***コンボボックスにコア名称を追加***
                Next
            End With
        Catch ex As Exception

        End Try

    End Sub

    '***MIX作成時レベル参照基準を作成***
    Private Sub MixRootCreat()
        Try
            '***コアリスト内の検索セル***
            Dim CoreInfo(11) As String
            Cnt = 0 '***ループ初期化***
            ' Unfilled slots are Nothing, which VB compares equal to "", so the scan also stops at
            ' the first unused entry.
            While CoreList(0, Cnt) <> ""
                If CoreList(0, Cnt) = cbCreatCore.Text Then
                    CoreInfo(0) = CoreList(0, Cnt) '***作成コア***
                    CoreInfo(1) = CoreList(1, Cnt) '***MAIN再現情報：101***
                    CoreInfo(2) = CoreList(3, Cnt) '***SUB再現情報：301***
                    CoreInfo(3) = CoreList(5, Cnt) '***限界突破可能：501***
                    CoreInfo(4) = CoreList(6, Cnt) '***限界レベル：601***
                    txtBase.Text = CoreInfo(4)
                    Exit While
                End If
                Cnt = Cnt + 1
            End While

            ' CoreInfo(0) stays Nothing when no name matched, and Nothing <> "" is False, so the
            ' lookups are skipped.
            If CoreInfo(0) <> "" And CoreInfo(3) <> "1" Then 'コアが空欄では無く＆限界突破不可では無い場合処理を行う
                Cnt = 0
                While CoreList(0, Cnt) <> ""
                    ' CoreInfo(1) names the main core; a limit text of "40" sets the value to 40
                    ' and the max to 65. Each Value assignment raises ValueChanged, and a value
                    ' outside the control's range throws into the Catch below.
                    If CoreList(0, Cnt) = CoreInfo(1) Then
                        NumMainValue.Value = CoreList(6, Cnt)
                        NumMainMax.Value = CoreList(6, Cnt) + 25
                        Exit While
                    End If
                    Cnt = Cnt + 1
                End While
                '***Sub核設定***
                '***コアリスト内の検索セル***
                Cnt = 0
                While CoreList(0, Cnt) <> ""
                    If CoreList(0, Cnt) = CoreInfo(2) Then
                        NumSubValue.Value = CoreList(6, Cnt)
                        NumSubMax.Value = CoreList(6, Cnt) + 25
                        Exit While
                    End If
                    Cnt = Cnt + 1
                End While
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '***レベル計算方法***
    Public Function CreatLevel(MV As Integer, MM As Integer, SV As Integer, SM As Integer) As Integer
        ' Stays 0 when the calculation throws, for example when MM or SM is 0 and the NaN or
        ' Infinity result overflows the Integer conversion.
        CreatLevel = Nothing

        Try
            Dim MainValue As Integer
            Dim MainPer As Integer
            Dim SubPer As Integer
            Dim CalRate As Integer

            ' Example: MV=40, MM=65, SV=30, SM=55 gives MainValue 35, MainPer 61, SubPer 54,
            ' CalRate floor(57/10)=5, result 40.
            MainValue = Math.Floor((MV + SV) * 0.5)
            MainPer = Math.Floor(MV / MM * 100)
            SubPer = Math.Floor(SV / SM * 100)

            'メインSUB倍率
            CalRate = Math.Floor(Math.Floor((MainPer + SubPer) / 2) / 10)

            CreatLevel = MainValue + CalRate

        Catch ex As Exception

        End Try
    End Function

    Private Sub LebelCalculator()
        txtLevel.Text = CreatLevel(mv, mm, sv, sm)

        ' A level at or above the base limit keeps normal colors; only a lower level is
        ' highlighted.
        If Val(txtBase.Text) <= Val(txtLevel.Text) Then
            txtLevel.BackColor = Color.White
            txtLevel.ForeColor = Color.Black

        Else
            '指定レベル超Lebel背景色と文字色選定
            txtLevel.BackColor = Color.Yellow
            txtLevel.ForeColor = Color.Red

        End If

    End Sub

    Private Sub MixCalculator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CoreListImport()
        CoreComboBox()

    End Sub

    '***育成レベル数値変更に伴いイベント発生***
    Private Sub NumMainValue_ValueChanged(sender As Object, e As EventArgs) Handles NumMainValue.ValueChanged
        ' The handlers fire one at a time while MixRootCreat sets the controls, so some cached
        ' fields can still hold old values until btnCreat re-reads all four.
        mv = Convert.ToInt32(NumMainValue.Value)
        LebelCalculator()
    End Sub

    '***限界レベル数値変更に伴いイベント発生***
    Private Sub NumMainMax_ValueChanged(sender As Object, e As EventArgs) Handles NumMainMax.ValueChanged
        mm = Convert.ToInt32(NumMainMax.Value)
        LebelCalculator()
    End Sub

    '***育成レベル数値変更に伴いイベント発生***
    Private Sub NumSubValue_ValueChanged(sender As Object, e As EventArgs) Handles NumSubValue.ValueChanged
        sv = Convert.ToInt32(NumSubValue.Value)
        LebelCalculator()
    End Sub

    '***限界レベル数値変更に伴いイベント発生***
    Private Sub NumSubMax_ValueChanged(sender As Object, e As EventArgs) Handles NumSubMax.ValueChanged
        sm = Convert.ToInt32(NumSubMax.Value)
        LebelCalculator()
    End Sub


    '***ユーザー操作取込ボタン***
    Private Sub btnCreat_Click(sender As Object, e As EventArgs) Handles btnCreat.Click

        ' Exact, case-sensitive match against the distinct names, so partly typed text is
        ' rejected.
        If Array.IndexOf(CoreName, cbCreatCore.Text) >= 0 Then '入力された値がcoreListに存在する場合実行
            MixRootCreat()
            mv = Convert.ToInt32(NumMainValue.Value)
            mm = Convert.ToInt32(NumMainMax.Value)
            sv = Convert.ToInt32(NumSubValue.Value)
            sm = Convert.ToInt32(NumSubMax.Value)
            LebelCalculator()
        Else
            MessageBox.Show("指定された作成コアがリスト内に存在しません。", "警告")
        End If
    End Sub
End Class
