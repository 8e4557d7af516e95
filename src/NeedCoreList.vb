''' <summary>
''' Shows needList in dgvList; on load it gives the owner form this same array, then copies each
''' filled row into the grid.
''' </summary>
Public Class NeedCoreList

    ''' <summary>
    ''' First index is the grid column (0-2), second the row (0-100).
    ''' </summary>
    Public needList(2, 100) As String

    Private _MainForm As Form1

    Public Sub New(frm As Form1)

        _MainForm = frm

        ' この呼び出しはデザイナーで必要です。
        Call InitializeComponent()

    End Sub

    Private Sub ListUpdate() '下からコアを登録

        Dim cnt As Integer = 0
        ' Stops at the first row whose column 0 is empty.
        Do Until needList(0, cnt) = ""

            With dgvList
                .Rows.Add()
                .Item(0, cnt).Value = needList(0, cnt)
                .Item(1, cnt).Value = needList(1, cnt)
                .Item(2, cnt).Value = needList(2, cnt)
            End With
            cnt += 1
        Loop

    End Sub

    Private Sub NeedCoreList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Owner must be a Form1; creatList then refers to this same array.
        CType(Me.Owner, Form1).creatList = needList
        ListUpdate()

    End Sub

End Class
