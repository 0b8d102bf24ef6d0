Imports System.Drawing
Imports TestSupport
Imports Chronos.CPM.Controls
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools

' The maker's control library the location map, rack editing and label designer draw with
' (Chronos.CPM.Controls), and the picture store the product, company and attachment screens keep
' their images in (clsPublic, table tblImage).
Public Class MasterDataTests

    ''' <summary>A canvas with one rack (text box), one line and one picture on it.</summary>
    Private Shared Function MapWithOneOfEach() As PCanvas
        Dim canvas As New PCanvas With {.Size = New Size(400, 300)}
        Dim rack As New PTextBox With {.Name = "R1", .Text = "R1", .Location = New Point(10, 20)}
        rack.SetStringProperty("LOCATION_NM", "R1")
        rack.SetStringProperty(PTextBox.ptbTextProperties.FontType, "Arial")
        canvas.Controls.Add(rack)
        Dim line As New PLine With {.Name = "L1"}
        line.PenStyle = New Pen(Color.Red, 5)
        canvas.Controls.Add(line)
        Dim picture As New PPictureBox()
        picture.SetPicture(New Bitmap(10, 10))
        canvas.Controls.Add(picture)
        Return canvas
    End Function

    <Fact>
    Public Sub CanvasHoldsWhatIsPlacedOnItByKind()
        Dim canvas = MapWithOneOfEach()
        Assert.Equal(1, canvas.TextBoxes.Count)
        Assert.Equal(1, canvas.Lines.Count)
        Assert.Equal(1, canvas.PictureBoxes.Count)
        ' Property keys are matched without regard to case, and the enum keys are the label keys.
        Assert.Equal("R1", canvas.TextBoxes(0).GetStringProperty("location_nm"))
        Assert.Equal("Arial", canvas.TextBoxes(0).GetStringProperty(PTextBox.KEY_FONTNAME))
    End Sub

    <Fact>
    Public Sub SelectingAnItemTellsItsKind()
        Dim canvas = MapWithOneOfEach()
        Assert.Equal(PCanvas.SelectedTypeEnum.None, canvas.SelectedType)
        canvas.Selected = canvas.TextBoxes(0)
        Assert.Equal(PCanvas.SelectedTypeEnum.Textbox, canvas.SelectedType)
        canvas.Selected = canvas.Lines(0)
        Assert.Equal(PCanvas.SelectedTypeEnum.Line, canvas.SelectedType)
        canvas.Selected = canvas.PictureBoxes(0)
        Assert.Equal(PCanvas.SelectedTypeEnum.Image, canvas.SelectedType)
    End Sub

    ' The location map stores each tab's canvas with Serialize and draws it again with Deserialize.
    <Fact>
    Public Sub SerializedCanvasComesBackTheSame()
        Dim canvas = MapWithOneOfEach()
        Dim copy As New PCanvas()
        copy.Deserialize(canvas.Serialize())
        Assert.Equal(1, copy.TextBoxes.Count)
        Assert.Equal(1, copy.Lines.Count)
        Assert.Equal(1, copy.PictureBoxes.Count)
        Assert.Equal("R1", copy.TextBoxes(0).GetStringProperty("LOCATION_NM"))
        Assert.Equal(New Point(10, 20), copy.TextBoxes(0).Location)
        Assert.Equal(Color.Red.ToArgb, copy.Lines(0).PenStyle.Color.ToArgb)
    End Sub

    <Fact>
    Public Sub ClearingTheRacksTakesThemOffTheCanvas()
        Dim canvas = MapWithOneOfEach()
        canvas.Selected = canvas.TextBoxes(0)
        canvas.TextBoxes.Clear()
        Assert.Equal(0, canvas.TextBoxes.Count)
        Assert.Equal(2, canvas.Controls.Count)
        Assert.Null(canvas.Selected)
    End Sub

    ' A picture is stored, read back by its ID and removed, as the product and company screens do.
    <Fact>
    Public Sub PictureIsStoredReadBackAndRemoved()
        Using server As New SqlServerStandIn()
            Dim db As New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = "eStock",
                                          .LoginUser = server.Login, .Password = server.Password}
            Assert.Equal("OK", db.TestLogin())
            Globals.g_DbConnection = db
            Dim bytes = clsPublic.ConvertImageToByteArray(New Bitmap(4, 3))
            Dim id As Long = clsPublic.SavePhotoData(bytes)
            Assert.True(id > 0)
            Assert.Equal(bytes, clsPublic.LoadPhotoData(id))
            Assert.Equal(1, clsPublic.DeletePhotoData(id))
            Assert.Null(clsPublic.LoadPhotoData(id))
        End Using
    End Sub

    ' The item search by group (all types: the reports' item filter, XtraUserctrlGC.cmdItemFilter;
    ' inventory: the transaction screens' item search) lists the group's items of that type and hands the
    ' ticked one on: its SQL had AND twice before the type clause, and its FROM lacked the item type groups
    ' the type clause names (Common.UserTxnTypeAndSerialLookups.vb; joined as the keyword search joins them).
    <Fact>
    Public Sub ItemSearchByGroupListsTheItemsOfTheTypeAndHandsOneOn()
        Using session = ProgramSession.Start()
            MasterDataJobsTests.LogIn(session)
            session.Execute("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemGroup, StrItemType, intCompanyID, bVoid) VALUES ('A100', 'Bolt', 'HW', 'MERCHANDISE', @p0, 0), ('B100', 'Glue', 'CH', 'MERCHANDISE', @p0, 0), ('S100', 'Fitting', 'HW', 'SERVICE', @p0, 0)", Globals.g_CompanyID)
            session.Execute("INSERT INTO tblItemGroup (strCode, strDesc, intStatusID, intCompanyID) VALUES ('HW', 'Hardware', 1, @p0), ('CH', 'Chemicals', 1, @p0)", Globals.g_CompanyID)
            For Each type In {ItemType.All, ItemType.Inventory}
                Dim result As SearchItemResult = Nothing
                Dim listed As New List(Of String)
                Dim faults As New List(Of String)
                MasterDataJobsTests.WhileModal(Sub() result = XtraFrmSearchItem.SearchItemResults("", True, type),
                    Sub(frm)
                        If Not TypeOf frm Is XtraFrmSearchItem Then Exit Sub
                        MasterDataJobsTests.Member(Of RadioButton)(frm, "radAdvSearch").Checked = True
                        Dim groups = MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chkListGroup")
                        groups.SetItemChecked(0, False)
                        groups.SetItemChecked(groups.Items.Cast(Of Object).ToList().FindIndex(Function(o) o.ToString().StartsWith("HW")), True)
                        Try
                            MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdSearch").PerformClick()
                        Catch ex As Exception
                            faults.Add(ex.GetBaseException().Message)
                        End Try
                        Dim items = MasterDataJobsTests.Member(Of CheckedListBox)(frm, "chklistItemCode")
                        listed.AddRange(items.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                        If items.Items.Count > 1 Then items.SetItemChecked(1, True)
                        MasterDataJobsTests.Member(Of DevExpress.XtraEditors.SimpleButton)(frm, "cmdAccept").PerformClick()
                        If frm.Visible Then frm.Close()
                    End Sub, New List(Of String))
                Assert.Empty(faults)
                If type = ItemType.All Then
                    Assert.Equal({"[All]", "A100 | Bolt", "S100 | Fitting"}, listed.ToArray())
                    Assert.Equal({"A100", "S100"}, result.arrItemCode.Cast(Of String).ToArray())
                Else
                    Assert.Equal({"[All]", "A100 | Bolt"}, listed.ToArray())
                    Assert.Equal({"A100"}, result.arrItemCode.Cast(Of String).ToArray())
                End If
            Next
        End Using
    End Sub

End Class
