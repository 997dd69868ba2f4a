''' <summary>
''' The "please wait" form. Shown with only lblOpe set it just tells what is going on; shown
''' modally with Timer1 enabled it runs the action named in its Tag (ACTDOWN, ACTUP,
''' ACTDOWNRING) when the timer fires, sets Tag to "OK" on success and closes.
''' </summary>
Friend Class frmWait
    Inherits System.Windows.Forms.Form

    Public WithEvents Timer1 As New System.Windows.Forms.Timer With {.Interval = 200}
    Public lblOpe As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    ''' <summary>The skin id of the configuration read back by ACTUP.</summary>
    Public lcId_skin As Integer

    Public Sub New()
        MakeDialog(Me, LoadResString(10), 360, 100)
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.Controls.Add(lblOpe)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim ERROUT As String = ""
        Dim ok As Boolean
        Timer1.Enabled = False
        Select Case CStr(Tag)
            Case "ACTDOWN"
                lblOpe.Text = LoadResString(627)
                Application.DoEvents()
                ok = ActDown(ERROUT)
            Case "ACTUP"
                lblOpe.Text = LoadResString(628)
                Application.DoEvents()
                ok = ActUp(lcId_skin, ERROUT)
            Case "ACTDOWNRING"
                lblOpe.Text = LoadResString(627)
                Application.DoEvents()
                ok = ActDownRing(ERROUT)
        End Select
        If ok Then
            Tag = "OK"
        Else
            MsgBox(LoadResString(629) & vbCr & ERROUT, MsgBoxStyle.Exclamation, LoadResString(10))
        End If
        Close()
    End Sub
End Class
