Public Class Form4

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sits under its owner, the control window: 300 px right, 10 below its bottom.
        Me.Location = New Point(Me.Owner.Location.X + 300, Me.Owner.Location.Y + Me.Owner.Height + 10)
    End Sub
End Class
