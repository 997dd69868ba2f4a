''' <summary>Asks what to do with a complete project just opened: lcAction 0 nothing, 1 edit it, 2 send it to the display.</summary>
Friend Class frmAction
    Inherits System.Windows.Forms.Form

    Public lcAction As Integer

    Public Sub New()
        MakeDialog(Me, LoadResString(10), 420, 110)
        Me.Controls.Add(New Label With {.Text = LoadResString(631), .Location = New Point(12, 12), .Size = New Size(396, 40)})
        For a As Integer = 0 To 2
            Dim b As New Button With {.Text = LoadResString(632 + a), .Tag = a, .Location = New Point(12 + 136 * a, 64), .Size = New Size(124, 32)}
            AddHandler b.Click, AddressOf Choice_Click
            Me.Controls.Add(b)
        Next
    End Sub

    Private Sub Choice_Click(ByVal sender As Object, ByVal e As EventArgs)
        lcAction = CInt(CType(sender, Button).Tag)
        Close()
    End Sub
End Class
