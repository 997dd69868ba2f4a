''' <summary>Lets the user choose the display's language pack for a new project (glMyPRJ.LANG_ID, PACKAGE_ID); Cancel leaves them empty.</summary>
Friend Class frmPack
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled in New from glPacks in their order; cmdOK_Click casts the selected entry back to
    ''' LangPack, so the list must hold only LangPack objects.
    ''' </summary>
    Public lstPack As New ListBox With {.Location = New Point(12, 32), .Size = New Size(296, 120)}

    Public Sub New()
        MakeDialog(Me, LoadResString(10), 320, 200)
        Dim ok As New Button With {.Text = LoadResString(642), .Location = New Point(76, 160), .Size = New Size(112, 30)}
        ' Its DialogResult closes the modal dialog without any handler, leaving glMyPRJ unchanged.
        Dim cancel As New Button With {.Text = LoadResString(643), .Location = New Point(196, 160), .Size = New Size(112, 30), .DialogResult = DialogResult.Cancel}
        AddHandler ok.Click, AddressOf cmdOK_Click
        Me.Controls.Add(New Label With {.Text = LoadResString(641), .Location = New Point(12, 10), .AutoSize = True})
        Me.Controls.Add(lstPack)
        Me.Controls.Add(ok)
        Me.Controls.Add(cancel)
        Me.AcceptButton = ok
        Me.CancelButton = cancel
        For Each p As LangPack In glPacks
            lstPack.Items.Add(p)
        Next
        ' With an empty glPacks nothing is selected, so OK returns early and the dialog stays
        ' open.
        If lstPack.Items.Count > 0 Then lstPack.SelectedIndex = 0
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As LangPack = TryCast(lstPack.SelectedItem, LangPack)
        If p Is Nothing Then Return
        glMyPRJ.LANG_ID = p.LANG_ID
        glMyPRJ.PACKAGE_ID = p.PACKAGE_ID
        ' This closes the modal dialog, and only after both ids have been stored.
        DialogResult = DialogResult.OK
    End Sub
End Class
