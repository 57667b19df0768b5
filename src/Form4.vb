Public Class Form4

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Needs a Form3 owner; sits 300 px right, 10 below its bottom.
        Me.Location = New Point(CType(Me.Owner, Form3).Location.X + 300, CType(Me.Owner, Form3).Location.Y + CType(Me.Owner, Form3).Height + 10)
    End Sub
End Class
