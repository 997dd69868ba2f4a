''' <summary>Asks what to do with a complete project just opened: lcAction 0 nothing, 1 edit it, 2 send it to the display.</summary>
Friend Class frmAction
    Inherits System.Windows.Forms.Form

    Public lcAction As Integer

    Public Sub New()
        MakeDialog(Me, LoadResString(10), 420, 110)
        Me.Controls.Add(New Label With {.Text = LoadResString(631), .Location = New Point(12, 12), .Size = New Size(396, 40)})
        For a As Integer = 0 To 2
            Dim choice As Integer = a
            Dim b As New Button With {.Text = LoadResString(632 + a), .Location = New Point(12 + 136 * a, 64), .Size = New Size(124, 32)}
            AddHandler b.Click, Sub()
                                    lcAction = choice
                                    Close()
                                End Sub
            Me.Controls.Add(b)
        Next
    End Sub
End Class
