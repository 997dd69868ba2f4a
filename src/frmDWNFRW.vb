''' <summary>
''' Firmware update: sends the chosen firmware file to the display ('F') on the chosen port. The
''' payload starts with the parts to write (1 the firmware, 2 the FPGA): /NOFRW leaves the
''' firmware out, /ONLYFPGA writes the FPGA alone; /PIC9600 talks at 9600 baud.
''' </summary>
Friend Class frmDWNFRW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' cmdSend_Click returns without any message when no file exists at this path.
    ''' </summary>
    Public txtFile As New TextBox With {.Location = New Point(12, 30), .Size = New Size(300, 23)}
    Public WithEvents cmbCom2 As New ComboBox With {.Location = New Point(12, 82), .Size = New Size(120, 23), .DropDownStyle = ComboBoxStyle.DropDownList}
    Private WithEvents cmdBrowse As New Button With {.Location = New Point(320, 28), .Size = New Size(90, 27)}
    Private WithEvents cmdSend As New Button With {.Location = New Point(200, 124), .Size = New Size(100, 30)}

    Public Sub New()
        MakeDialog(Me, LoadResString(644), 422, 166)
        cmdBrowse.Text = LoadResString(646)
        cmdSend.Text = LoadResString(647)
        Dim cmdClose As New Button With {.Text = LoadResString(648), .Location = New Point(310, 124), .Size = New Size(100, 30), .DialogResult = DialogResult.Cancel}
        Me.Controls.AddRange(New Control() {New Label With {.Text = LoadResString(645), .Location = New Point(12, 10), .AutoSize = True}, txtFile, cmdBrowse, New Label With {.Text = LoadResString(144), .Location = New Point(12, 62), .AutoSize = True}, cmbCom2, cmdSend, cmdClose})
        Me.CancelButton = cmdClose
        ' Setting SelectedIndex here fires cmbCom2_SelectedIndexChanged, which writes back the
        ' same port. If glComPort is outside 1 to 16, no entry is selected and glComPort stays as
        ' it was.
        For port As Integer = 1 To 16
            Dim n As Integer = cmbCom2.Items.Add(New Microsoft.VisualBasic.Compatibility.VB6.ListBoxItem("COM " & port, port))
            If port = glComPort Then cmbCom2.SelectedIndex = n
        Next
    End Sub

    Private Sub cmbCom2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCom2.SelectedIndexChanged
        ' OpenSerialPort reads glComPort whenever a port is opened, so this choice also holds for
        ' every later exchange with the display.
        glComPort = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbCom2, cmbCom2.SelectedIndex)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Using dlg As New OpenFileDialog With {.Filter = LoadResString(649) & " (*.*)|*.*", .CheckFileExists = True}
            If dlg.ShowDialog(Me) = DialogResult.OK Then txtFile.Text = dlg.FileName
        End Using
    End Sub

    ''' <summary>The firmware frame's payload: the parts byte, then the file.</summary>
    Public Shared Function FirmwarePayload(ByVal file As String) As Byte()
        ' Bit 1 is the firmware and bit 2 the FPGA. By default the byte is 3; /NOFRW gives 3 And
        ' 254 = 2; /ONLYFPGA sets 2 whatever came before, so either switch or both send 2.
        Dim parts As Byte = 3
        If glNoFRW Then parts = parts And Not CByte(1)
        If glNoFPGA Then parts = 2
        Dim data() As Byte = System.IO.File.ReadAllBytes(file)
        ' The array has data.Length + 1 bytes, for example 1001 for a 1000-byte file: the parts
        ' byte at 0 and the file from index 1.
        Dim payload(data.Length) As Byte
        payload(0) = parts
        data.CopyTo(payload, 1)
        Return payload
    End Function

    Private Sub cmdSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSend.Click
        Dim ERROUT As String = ""
        If Not System.IO.File.Exists(txtFile.Text) Then Return
        Cursor = Cursors.WaitCursor
        ' SendToDisplay opens the port, sends this single 'F' frame and closes the port whatever
        ' happens. On a refusal or an exception it returns False with ERROUT set.
        Dim ok As Boolean = SendToDisplay(New List(Of KeyValuePair(Of Char, Byte())) From {New KeyValuePair(Of Char, Byte())("F"c, FirmwarePayload(txtFile.Text))}, ERROUT)
        Cursor = Cursors.Default
        If ok Then
            MsgBox(LoadResString(650), MsgBoxStyle.Information, LoadResString(10))
        Else
            MsgBox(LoadResString(629) & vbCr & ERROUT, MsgBoxStyle.Exclamation, LoadResString(10))
        End If
    End Sub
End Class
