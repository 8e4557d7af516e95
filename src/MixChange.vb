' Lets the user choose one recipe pair for the core named in changeList(0) and returns it to the
' owning Form1. Load reads the core table, fills one radio button per matching column with its row
' 1 and row 3 values, and preselects the recorded pair. OK then writes the choice into changeList
' and hands it to the owner.
Imports System.IO
Imports GalroVo.INI

Public Class MixChange
    Public Sub New(ByVal frm As Form1)
        _MainForm = frm

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    Public changeList(3) As String '公式変更パーツ[1]と[2]、表示名[0]
    Private _MainForm As Form1 'Form1のインスタンス
    ''' <summary>
    ''' Eleven rows by 10001 columns, read row by row, so the file must hold exactly that many
    ''' strings in that order.
    ''' </summary>
    Dim CoreList(10, 10000) As String
    Dim List(2, 10) As String
    Dim flag As Integer = -1


    Dim radioButtons() As RadioButton ' すべてのラジオボタンを含む配列

    Private Sub CoreListImport()

        Try
            If File.Exists(INI.CoreListPath) Then

                Using br As New BinaryReader(File.Open(INI.CoreListPath, FileMode.Open))
                    For i As Integer = 0 To CoreList.GetLength(0) - 1
                        For j As Integer = 0 To CoreList.GetLength(1) - 1
                            CoreList(i, j) = br.ReadString()
                        Next
                    Next
                End Using
            End If

        Catch ex As Exception
            MessageBox.Show("DATファイルの読み込みに失敗しました: " & ex.Message)
        End Try
    End Sub

    Private Sub MixChange_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Arrays are reference types, so the owner now holds this same array and sees later edits
        ' to it.
        CType(Owner, Form1).ChangeCoreName = changeList
        Call CoreListImport()
        Try
            txtBuild.Text = changeList(0)
            ReDim radioButtons(10)


            radioButtons(0) = rb0
            radioButtons(1) = rb1
            radioButtons(2) = rb2
            radioButtons(3) = rb3
            radioButtons(4) = rb4
            radioButtons(5) = rb5
            radioButtons(6) = rb6
            radioButtons(7) = rb7
            radioButtons(8) = rb8
            radioButtons(9) = rb9


            Dim c As Integer = 0
            Dim d As Integer = 0
            ' If the file was missing, the entries stay Nothing, which VB treats as equal to an
            ' empty string, so the scan ends at once.
            Do Until CoreList(0, c) = ""

                If CoreList(0, c) = changeList(0) Then
                    List(0, d) = CoreList(1, c)
                    List(1, d) = CoreList(3, c)
                    radioButtons(d).Text = List(0, d) & " + " & List(1, d)
                    ' Preselects the recipe already recorded in changeList; flag keeps its index
                    ' and stays -1 when none matches.
                    If changeList(1) = List(0, d) And changeList(2) = List(1, d) Then
                        flag = d
                        radioButtons(d).Checked = True
                    End If
                    d += 1
                End If
                c += 1
            Loop
            For i As Integer = d To 9
                radioButtons(i).Visible = False
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Slot 10 of radioButtons is never filled, so the Nothing check ends the loop there.
        For i As Integer = 0 To radioButtons.Length - 1
            If radioButtons(i) Is Nothing Then
                Exit For
            End If
            ' Leaving the preselected button checked clears the pair, so pressing OK without a
            ' change removes the recorded recipe.
            If radioButtons(i).Checked And flag = i Then
                changeList(1) = ""
                changeList(2) = ""
                Exit For
            ElseIf radioButtons(i).Checked And Not flag = i Then
                changeList(1) = List(0, i)
                changeList(2) = List(1, i)
                Exit For
            End If
        Next
        CType(Owner, Form1).ChangeCoreName = changeList
        Close()
    End Sub
End Class
