''' <summary>Opens the wizard on the root page of a new project, as New then Next do, without their message boxes.</summary>
Module Wizard
    Public Function OpenRootPage() As frmWizard
        Dim f As New frmWizard
        f.Show()
        Application.DoEvents()
        glMyPRJ = New Project With {.LANG_ID = "EN", .PACKAGE_ID = 1}
        f.cmdNav_Click(f.cmdNav(3), EventArgs.Empty)
        Return f
    End Function

    ''' <summary>The entry of the list of items for item id.</summary>
    Public Function Offered(ByVal f As frmWizard, ByVal id As Integer) As ItemAvailable
        For Each a As ItemAvailable In CType(f.PRPItem.DataSource, ArrayList)
            If a.IDItem = id Then Return a
        Next
        Return Nothing
    End Function

    Public Function Place(ByVal f As frmWizard, ByVal slot As Integer, ByVal id As Integer) As Item
        Dim err As String = ""
        Assert.True(f.InsertItem(slot, Offered(f, id), err), err)
        Return glMyPRJ.Pagine(glCurPag).Items(glCurPag & "§" & slot)
    End Function

    Public Function Grid(ByVal f As frmWizard, ByVal name As String) As DevExpress.XtraGrid.GridControl
        Return CType(f.Controls.Find(name, True)(0), DevExpress.XtraGrid.GridControl)
    End Function

    ''' <summary>The value cell of the grid's row whose property KEY is key.</summary>
    Public Function ValueCell(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal key As String) As DataGridViewCell
        Dim table As DataGridView = grid.Controls.OfType(Of DataGridView)().First()
        Dim col As Integer = -1
        For Each c As DataGridViewColumn In table.Columns
            If CType(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName = "Value" Then col = c.Index
        Next
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        For Each r As DataGridViewRow In table.Rows
            If r.Tag IsNot Nothing AndAlso CType(view.GetRow(CInt(r.Tag)), MyProperty).KEY = key Then Return r.Cells(col)
        Next
        Throw New ArgumentException("No row " & key)
    End Function

    ''' <summary>Types value into the value cell of the grid's row whose property KEY is key.</summary>
    Public Sub EditProperty(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal key As String, ByVal value As Object)
        ValueCell(grid, key).Value = value
    End Sub

    ''' <summary>Picks the entry shown in the list editor of row key's value cell, as a user does.</summary>
    Public Sub PickProperty(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal key As String, ByVal shown As String)
        Dim cell As DataGridViewCell = ValueCell(grid, key)
        cell.DataGridView.CurrentCell = cell
        cell.DataGridView.BeginEdit(True)
        Dim combo As ComboBox = CType(cell.DataGridView.EditingControl, ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf(shown)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, New Object() {EventArgs.Empty})
    End Sub

    Public Sub FocusProperty(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal key As String)
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        For h As Integer = 0 To view.RowCount - 1
            If CType(view.GetRow(h), MyProperty).KEY = key Then view.FocusedRowHandle = h
        Next
    End Sub
End Module

''' <summary>While in use, answers the message boxes the program opens in turn (the last answer repeats), and keeps their texts.</summary>
Public Class MessageBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly mTimer As New Timer With {.Interval = 100}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        AddHandler mTimer.Tick, Sub()
                                    For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If frm.GetType().Name <> "MessageBoxForm" Then Continue For
                                        Dim text As Reflection.FieldInfo = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                        Texts.Add(If(text Is Nothing, frm.Text, CStr(text.GetValue(frm))))
                                        frm.DialogResult = answers(Math.Min(Texts.Count, answers.Length) - 1)
                                    Next
                                End Sub
        mTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
