' Offers the distinct core names from the binary core table in an auto-completing combo box and
' passes the one the user confirms to the owning Form1 as CreatCoreName. Load reads the table
' first, then fills the list from CoreName.
Imports System.IO
Imports GalroVo.INI

Public Class MixTreeCreat
    Dim CoreList(10, 10000) As String
    Dim CoreNameAll(10000) As String
    Dim CoreName(10000) As String
    Dim Cnt As Integer

    Private Sub CoreListImport()
        If File.Exists(INI.CoreListPath) Then

            Using br As New BinaryReader(File.Open(INI.CoreListPath, FileMode.Open))
                For i As Integer = 0 To CoreList.GetLength(0) - 1
                    For j As Integer = 0 To CoreList.GetLength(1) - 1
                        CoreList(i, j) = br.ReadString()
                        If i = 0 Then
                            CoreNameAll(j) = CoreList(0, j)
                        End If
                    Next
                Next
            End Using
        End If
        ' Distinct keeps first occurrences in order, so a name repeated across columns appears
        ' once.
        CoreName = CoreNameAll.Distinct.ToArray
    End Sub

    Private Sub CoreComboBox()
        cbCreatCore.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cbCreatCore.AutoCompleteSource = AutoCompleteSource.ListItems

        Try
            With cbCreatCore
                ' Stops one short of the last distinct value, which is the blank entry when empty
                ' columns follow all names; Cnt is a field reused as the counter.
                For Cnt = 0 To CoreName.Count - 2
                    .Items.Add(CoreName(Cnt))
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MixTreeCreat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call CoreListImport()
        Call CoreComboBox()
    End Sub

    Private Sub btnCreat_Click(sender As Object, e As EventArgs) Handles btnCreat.Click
        ' Typed text must match a listed name exactly, case included, and must not be empty.
        If cbCreatCore.Text <> "" And Array.IndexOf(CoreName, cbCreatCore.Text) >= 0 Then
            CType(Owner, Form1).CreatCoreName = cbCreatCore.Text
            Close()
        Else
            MessageBox.Show("指定された作成コアがリスト内に存在しません。", "警告")
        End If
    End Sub
End Class
