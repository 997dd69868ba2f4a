''' <summary>Shows the data of the project just opened or read: file, language, package, pages and items.</summary>
Friend Class frmPrj
    Inherits System.Windows.Forms.Form

    Public lblData As New Label With {.Location = New Point(12, 12), .Size = New Size(356, 110)}

    Public Sub New()
        MakeDialog(Me, LoadResString(635), 380, 170)
        Dim ok As New Button With {.Text = LoadResString(642), .Location = New Point(256, 128), .Size = New Size(112, 30), .DialogResult = DialogResult.OK}
        Me.Controls.Add(lblData)
        Me.Controls.Add(ok)
        Me.AcceptButton = ok
    End Sub

    ''' <summary>
    ''' Call after glMyPRJ and glFilePRJ are set. The label gets five lines: file, language,
    ''' package, page count and present items, each after a resource caption and ": ".
    ''' </summary>
    Public Sub LoadPRJData()
        Dim items As Integer
        ' Slots that are not present are skipped, so two pages with 3 and 5 present items give 8.
        For Each p As Pagina In glMyPRJ.Pagine
            For Each i As Item In p.Items
                If i.IsPresent Then items += 1
            Next
        Next
        lblData.Text = LoadResString(636) & ": " & glFilePRJ & vbCrLf & LoadResString(637) & ": " & glMyPRJ.LANG_ID & vbCrLf & LoadResString(638) & ": " & glMyPRJ.PACKAGE_ID & vbCrLf & LoadResString(639) & ": " & glMyPRJ.Pagine.Count & vbCrLf & LoadResString(640) & ": " & items
    End Sub
End Class
