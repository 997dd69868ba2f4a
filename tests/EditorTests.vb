''' <summary>The page editor: placing, refusing, linking, editing and deleting items.</summary>
Public Class EditorTests

    <Fact>
    Public Sub InsertItem_PlacesTheItemWithItsXmlDataAndSelectsIt()
        Dim f As frmWizard = OpenRootPage()
        Try
            Assert.Equal("Setup", glMyPRJ.Pagine("0").Items("0§5").Descri)
            Dim i As Item = Place(f, 0, 5)
            Assert.True(i.IsPresent)
            Assert.Equal(5, i.ItemID)
            Assert.Equal(3, i.ItemType)
            Assert.Equal("Services switch", i.Descri)
            Assert.Equal("tile.gif", i.ItemBitmap)
            Assert.Equal(1, i.EnumItem)
            Assert.Equal("Services switch", i.MyProperties("DESCRI").Value)
            Assert.Equal(1, i.MyProperties("NUMERO_SCENARIO").Value)
            Assert.Equal(0, glItemSelect)
            Assert.Equal("Services switch", f.lblDisplay.Text)
            Assert.InRange(f.lblItem(0).Left, 0, f.pctItem(0).Width - f.lblItem(0).Width)
            Assert.True(f.cmdNav(3).Enabled)
            Place(f, 1, 20)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lblItem(0), New Object() {EventArgs.Empty})
            Assert.Equal(0, glItemSelect)
            Assert.Equal("Services switch", f.lblDisplay.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InsertItem_RefusesWhatValidateInsertForbids()
        Dim f As frmWizard = OpenRootPage()
        Dim err As String = ""
        Try
            Place(f, 0, 11)
            Assert.False(f.InsertItem(1, Offered(f, 11), err))
            Assert.Equal(LoadResString(236), err)
            Place(f, 1, 20)
            Assert.False(f.InsertItem(2, Offered(f, 26), err))
            Assert.Equal(LoadResString(545), err)
            Assert.False(glMyPRJ.Pagine("0").Items("0§2").IsPresent)
            Assert.False(f.InsertItem(5, Offered(f, 1), err))
            Assert.Equal(44, glMyPRJ.Pagine("0").Items("0§5").ItemID)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PageLinkItem_CreatesItsPageWithTheParentChain_AndDeletingItRemovesIt()
        Dim f As frmWizard = OpenRootPage()
        Try
            Dim link As Item = Place(f, 2, 17)
            Dim page As Pagina = glMyPRJ.Pagine(CStr(link.PageLink))
            Assert.NotNull(page)
            Assert.Equal("17", page.ParentL1)
            Assert.Equal("", page.ParentL2)
            Assert.Equal(6, page.Items.Count)
            Assert.Equal(17, f.getTypeItemFromPage(page.KEY))
            Assert.Equal("1.3", f.GetMenuPageNum(page.KEY))
            Dim key As String = page.KEY
            Using boxes As New MessageBoxes(DialogResult.Yes)
                f.toolDelete.PerformClick()
            End Using
            Assert.Null(glMyPRJ.Pagine(key))
            Assert.False(link.IsPresent)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SkinChoice_GivesTheTilesThatSkinsColour()
        Dim skins As String = Path.Combine(glPathCOMMON_APPDATA, "skin")
        Dim red As String = Path.Combine(skins, "red")
        Dim copy As String = Path.Combine(skins, "copy")
        Dim f As frmWizard = OpenRootPage()
        Try
            For Each folder As String In {red, copy}
                Directory.CreateDirectory(folder)
                For Each file As String In Directory.GetFiles(Path.Combine(skins, "default"))
                    IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
                Next
            Next
            IO.File.WriteAllText(Path.Combine(red, "info.txt"), IO.File.ReadAllText(Path.Combine(red, "info.txt")).Replace("name=default", "name=red").Replace("ID=1", "ID=2").Replace("backcoloritem=C06000", "backcoloritem=0000FF"))
            f.LoadSkinDisp()
            Assert.Equal(1, f.ToolcmbSkin.Items.Cast(Of Object).Count(Function(s) s.ToString() = "default"))
            f.ToolcmbSkin.SelectedIndex = f.ToolcmbSkin.FindStringExact("red")
            Assert.Equal(2, glIdSkin)
            Assert.Equal("skin\red", glCurSkin)
            Assert.Equal(Drawing.Color.Red.ToArgb(), f.pctItem(5).BackColor.ToArgb())
        Finally
            f.ToolcmbSkin.SelectedIndex = f.ToolcmbSkin.FindStringExact("default")
            f.Dispose()
            Directory.Delete(red, True)
            Directory.Delete(copy, True)
        End Try
    End Sub

    <Fact>
    Public Sub PropertyGrid_WritesEditsBackAndRefusesAnEmptyName()
        Dim f As frmWizard = OpenRootPage()
        Try
            Dim i As Item = Place(f, 0, 5)
            Dim props As DevExpress.XtraGrid.GridControl = Grid(f, "PRPProp")
            EditProperty(props, "DESCRI", "Hall")
            Assert.Equal("Hall", i.Descri)
            Assert.Equal("Hall", i.MyProperties("DESCRI").Value)
            Assert.Equal("Hall", f.lblDisplay.Text)
            EditProperty(props, "DESCRI", "")
            Assert.Equal("Hall", i.Descri)
            Assert.Equal("Hall", i.MyProperties("DESCRI").Value)
            EditProperty(props, "NUMERO_SCENARIO", "12")
            Assert.Equal(12, CInt(i.MyProperties("NUMERO_SCENARIO").Value))
            Dim actuator As MyProperty = Place(f, 1, 14).MyProperties("CONF_A_PF")
            Assert.Equal(LoadResString(41), actuator.Category)
            Assert.Equal(30, actuator.CatOrdine)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TechnicalUnits_ASecondUnitTakesItsOwnZones_WithNamesOfLimitedLength()
        Dim f As frmWizard = OpenRootPage()
        Try
            Dim i As Item = Place(f, 0, 50)
            f.cmdAddCentraleT.PerformClick()
            Assert.Equal(5, i.MyProperties("CENTRALET_2_ID").Value)
            Assert.Equal(New Integer() {2, 3, 4, 6, 7, 8}, (From u In {1, 2} From z In {1, 2, 3} Select CInt(i.MyProperties("CENTRALET_" & u & "_ZONE_" & z & "_ID").Value)).ToArray())
            Assert.Equal(20, CType(ValueCell(Grid(f, "PRPProp"), "CENTRALET_2_ZONE_1_DESCRI"), DataGridViewTextBoxCell).MaxInputLength)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Sources_AddUpToFour_DeleteRenumbersTheRest()
        Dim f As frmWizard = OpenRootPage()
        Try
            Dim i As Item = Place(f, 0, 20)
            Assert.True(f.cmdAddsorgente.Visible)
            For n As Integer = 2 To 4
                f.cmdAddsorgente.PerformClick()
                i.MyProperties("SORG_" & n & "_DESCRI").Value = "S" & n
            Next
            Assert.NotNull(i.MyProperties("SORG_4_INDEX"))
            Dim props As DevExpress.XtraGrid.GridControl = Grid(f, "PRPProp")
            f.SelectItem(0)
            FocusProperty(props, "SORG_2_DESCRI")
            f.cmdDeleteItem.PerformClick()
            Assert.Null(i.MyProperties("SORG_4_DESCRI"))
            Assert.Equal("S3", i.MyProperties("SORG_2_DESCRI").Value)
            Assert.Equal("S4", i.MyProperties("SORG_3_DESCRI").Value)
            Assert.Equal("Source 1", i.MyProperties("SORG_1_DESCRI").Value)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
