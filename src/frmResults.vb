Public Class frmResults

    Private Sub frmResults_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'list the results that Record_Results appended, one row a line
        If System.IO.File.Exists(glbStorageFolder & "\SAG1_Results.txt") Then
            For Each strLine As String In System.IO.File.ReadAllLines(glbStorageFolder & "\SAG1_Results.txt")
                If strLine <> "" Then
                    dgvResults.Rows.Add(Split(strLine, "~"))
                End If
            Next
        End If
    End Sub
End Class
