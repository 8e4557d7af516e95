' Loads and saves this form's settings as 21 length-prefixed strings in a binary file at
' INI.SetupPath. On load, slots 0 to 5 fill the floor, full-screen and window position and size
' controls. The update button copies those controls back and rewrites the whole file.
Imports System.IO

Public Class Setup
    ''' <summary>
    ''' Indices 0 to 20 give 21 slots, and both the reader and the writer loop over all of them.
    ''' </summary>
    Dim SetData(20) As String
    Private Sub SetupImport()
        Try
            Dim FileFullPath As String = INI.SetupPath
            If File.Exists(FileFullPath) Then
                Using SetupFile = New BinaryReader(File.Open(FileFullPath, FileMode.Open))
                    ' A file holding fewer than 21 strings makes ReadString throw, and the Catch
                    ' then skips setting every control.
                    For ReadBinaryLoop As Integer = 0 To SetData.GetLength(0) - 1
                        SetData(ReadBinaryLoop) = SetupFile.ReadString
                    Next
                End Using
            End If

            numFloor.Value = CInt(SetData(0))

            ' Only "1" checks full screen; any other value leaves the radio buttons as they are.
            If SetData(1) = "1" Then
                rbFullScreen.Checked = True
            End If

            numWindowPosiX.Value = CInt(SetData(2))
            numWindowPosiY.Value = CInt(SetData(3))
            numWindowSizeX.Value = CInt(SetData(4))
            numWindowSizeY.Value = CInt(SetData(5))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetupExport()

        ' Clearing leaves slots 6 to 20 as Nothing, which the loop writes as empty strings, so the
        ' file always keeps 21 entries.
        Array.Clear(SetData, 0, SetData.Length)

        SetData(0) = numFloor.Value
        If rbFullScreen.Checked Then
            SetData(1) = "1"
        Else
            SetData(1) = "0"
        End If
        SetData(2) = numWindowPosiX.Value
        SetData(3) = numWindowPosiY.Value
        SetData(4) = numWindowSizeX.Value
        SetData(5) = numWindowSizeY.Value

        ' FileMode.Create truncates an existing file, so the old contents are fully replaced.
        Using SetupFile = New BinaryWriter(File.Open(INI.SetupPath, FileMode.Create))
            For i = 0 To SetData.GetLength(0) - 1
                If String.IsNullOrEmpty(SetData(i)) Then
                    SetupFile.Write("")
                Else
                    SetupFile.Write(SetData(i))
                End If
            Next
        End Using

    End Sub


    Private Sub Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetupImport()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        SetupExport()
    End Sub
End Class
