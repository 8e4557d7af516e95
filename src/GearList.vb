Imports System.IO

Public Class GearList
    ''' <summary>
    ''' Indexed (column, row) with inclusive bounds, so 11 columns by 1001 rows.
    ''' </summary>
    Dim f(10, 1000) As String
    Dim Cnt As Integer
    ''' <summary>
    ''' 装備素材コア一覧のインポート
    ''' </summary>
    Private Sub GearListImport()
        Dim FilePath As String = INI.GearListPath

        If File.Exists(FilePath) Then
            Using br As New BinaryReader(File.Open(FilePath, FileMode.Open))
                For j As Integer = 0 To f.GetLength(0) - 1
                    For i As Integer = 0 To f.GetLength(1) - 1

                        ' The file must hold all 11 × 1001 = 11011 strings, column by column, or
                        ' reading throws.
                        f(j, i) = br.ReadString()
                    Next
                Next
            End Using
        End If
    End Sub
    ''' <summary>
    '''! 装備素材コア一覧の作成
    ''' </summary>
    Private Sub GearListCreat()
        Dim i As Integer

        dgvList.Rows.Clear()
        Cnt = 0

        ' Rows are added up to the last one with a name, so a row whose name is still empty does
        ' not end the list.
        Do While Enumerable.Range(Cnt, f.GetLength(1) - Cnt).Any(Function(r) f(0, r) <> "")     '空白まで行を追加
            dgvList.Rows.Add()
            For i = 0 To 8
                dgvList.Item(i, Cnt).Value = f(i, Cnt)
            Next
            Cnt += 1
        Loop
    End Sub
    ''' <summary>
    '''! 装備素材コア一覧の更新
    ''' </summary>
    Private Sub GearListExport()
        Dim i As Integer

        Array.Clear(f, 0, f.Length)
        ' This loop reuses the Cnt field; more than 1001 grid rows overflow f.
        For Cnt = 0 To dgvList.Rows.Count - 1
            For i = 0 To 8
                f(i, Cnt) = CStr(dgvList.Item(i, Cnt).Value)
            Next
        Next

        Using wr = New BinaryWriter(File.Open(INI.GearListPath, FileMode.Create))
            For j As Integer = 0 To f.GetLength(0) - 1
                For i = 0 To f.GetLength(1) - 1
                    'nullを空白にする
                    If String.IsNullOrEmpty(f(j, i)) Then
                        wr.Write("")
                    Else
                        wr.Write(f(j, i))
                    End If

                Next
            Next
        End Using

    End Sub
    ''' <summary>
    '''! 装備素材コア一覧の読込
    ''' </summary>
    Private Sub GearList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GearListImport()
        GearListCreat()
    End Sub
    ''' <summary>
    '''! 行追加
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        dgvList.Rows.Add()
    End Sub
    ''' <summary>
    '''! 行削除
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim index As Integer = If(dgvList.CurrentCell Is Nothing, 0, dgvList.CurrentCell.RowIndex)
        Dim row As DataGridViewRow

        ' Only the first selected row is used; with none selected, the current cell's row is.
        For Each row In dgvList.SelectedRows
            index = row.Index
            Exit For
        Next

        ' Values shift up one row instead of the row being removed.
        For Cnt = index To dgvList.Rows.Count - 2
            For j As Integer = 0 To 8
                dgvList.Item(j, Cnt).Value = dgvList.Item(j, Cnt + 1).Value
            Next
        Next

        For k As Integer = 0 To 7
            dgvList.Item(k, Cnt).Value = ""
        Next
    End Sub
    ''' <summary>
    '''! 更新
    ''' </summary>
    Private Sub btnRefrash_Click(sender As Object, e As EventArgs) Handles btnRefrash.Click
        GearListExport()
        GearListImport()
        GearListCreat()
    End Sub
End Class
