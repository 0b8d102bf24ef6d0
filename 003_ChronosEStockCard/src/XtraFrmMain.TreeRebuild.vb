' Rebuilds the navigation trees of the main form from scratch: tvRC, tvUtil, tvOperation, tvSales,
' tvPurchasing and tvreport. RebuildAllTree first creates every node, with child nodes created
' before the group node that receives them through the TreeNode constructor. It then works through
' the trees one at a time: it clears the tree, sets each node's name, font, image indices and
' caption, and adds the top-level nodes in one AddRange call. Captions and some font families come
' from My.Resources, so the text shown follows the resource file. The trees share no state except
' the form controls.
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars

Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Services

Imports DevExpress.XtraPrinting


Imports eStockCard
Imports eStockCard.CoreBusinessLayer

Partial Public Class XtraFrmMain
    Inherits XtraForm


    ''' <summary>
    ''' Can be called again at any time. Each call builds brand-new TreeNode instances and clears
    ''' each tree before filling it. Nodes from an earlier call, including any that were selected,
    ''' are dropped from the trees. Any reference to them held elsewhere no longer points into a
    ''' tree.
    ''' </summary>
    Public Sub RebuildAllTree()

        '-------------------------------------------------------------------------------
        'คลัง
        Dim tnWarehouseProductGrp As New TreeNode(My.Resources.ts405, 17, 17)
        ' The three warehouse children must exist before tnWarehouseTxt is built, because the
        ' parent's constructor takes them as its child array. Their order in that array sets their
        ' order under the group.
        Dim tnWarehouseProductCat As New TreeNode(My.Resources.ts177, 1, 1)
        Dim tnWarehouseSerial As New TreeNode(My.Resources.ts375, 17, 17)
        ' Every group header in tvUtil uses image 18 for both normal and selected state. That
        ' gives the six headers one shared icon, distinct from their children.
        Dim tnWarehouseTxt As New TreeNode(My.Resources.ts332, 18, 18, New TreeNode() {tnWarehouseProductGrp, tnWarehouseProductCat, tnWarehouseSerial})
        '-------------------------------------------------------------------------------
        'เงินสดและเงินฝาก
        Dim tnCashCashAcc As New TreeNode(My.Resources.ts31, 12, 12)
        ' The numbers are indices into the image list of the tree the node ends up in.
        ' tnCashOtherAcc and tnCashAccount both use 9, so they show the same icon.
        Dim tnCashBankAcc As New TreeNode(My.Resources.ts326, 10, 10)
        Dim tnCashOtherAcc As New TreeNode(My.Resources.ts252, 9, 9)
        Dim tnCashAccount As New TreeNode(My.Resources.ts7, 9, 9)
        ' The cash group holds four children in this order: cash, bank, other, and account.
        Dim tnCashTxt As New TreeNode(My.Resources.ts327, 18, 18, New TreeNode() {tnCashCashAcc, tnCashBankAcc, tnCashOtherAcc, tnCashAccount})
        '-------------------------------------------------------------------------------
        'กุญแจมือ
        Dim tnHandcuffs As New TreeNode(My.Resources.ts134, 21, 21)
        ' The header and its single child are both captioned with resource ts134, so the group and
        ' its item read the same.
        Dim tnHandcuffsTxt As New TreeNode(My.Resources.ts134, 18, 18, New TreeNode() {tnHandcuffs})
        '-------------------------------------------------------------------------------
        'ค่าใช้จ่าย
        Dim tnExpense As New TreeNode(My.Resources.ts49, 16, 16)
        Dim tnExpenseTxt As New TreeNode(My.Resources.ts47, 18, 18, New TreeNode() {tnExpense})
        '-------------------------------------------------------------------------------
        'จ้างผลิต
        Dim tnOutSourceExpense As New TreeNode(My.Resources.ts325, 8, 8)
        Dim tnOutSourceTxt As New TreeNode(My.Resources.ts437, 18, 18, New TreeNode() {tnOutSourceExpense})
        '-------------------------------------------------------------------------------
        'ยูตริล กาว แป้ง
        Dim tnAdhesive As New TreeNode(My.Resources.ts66)
        ' tnAdhesive is built with a caption only and no image indices. Its icon, 23, is assigned
        ' further down.
        Dim tnUtilTxt As New TreeNode(My.Resources.ts469, 18, 18, New TreeNode() {tnAdhesive})
        '-------------------------------------------------------------------------------
        Dim tnRCGroupItem1 As New TreeNode("")
        ' These seven group items are attached to tnRCGroupTxt by its constructor below. Items 1
        ' and 3 get no image index here. Item 3 later receives 24, while item 1 is never given one
        ' and so shows the tree view's default image.
        Dim tnRCGroupItem2 As New TreeNode("", 23, 23)
        Dim tnRCGroupItem3 As New TreeNode("")
        Dim tnRCGroupItem4 As New TreeNode("", 17, 17)
        Dim tnRCGroupItem5 As New TreeNode("", 16, 16)
        Dim tnRCGroupItem6 As New TreeNode("", 25, 25)
        Dim tnRCGroupItem7 As New TreeNode("", 6, 6)
        ' A single group node in tvRC that owns all seven tnRCGroupItem nodes. It uses image 33,
        ' which tnSaleTxt and tnReportTxt also use.
        Dim tnRCGroupTxt As New TreeNode("", 33, 33, New TreeNode() {tnRCGroupItem1, tnRCGroupItem2, tnRCGroupItem3, tnRCGroupItem4, _
                                                                     tnRCGroupItem5, tnRCGroupItem6, tnRCGroupItem7})
        ' From here to tnQCMng, the nodes are not placed under any group. They are added directly
        ' as top-level entries of tvRC, between tnRCGroupTxt and tnSaleTxt.
        Dim tnSale As New TreeNode(My.Resources.ts406, 26, 26)
        Dim tnRCItem1 As New TreeNode("", 1, 1)
        Dim tnRCItem2 As New TreeNode("", 12, 12)
        Dim tnRCItem3 As New TreeNode("", 13, 13)
        Dim tnCutFabric As New TreeNode(My.Resources.ts451, 34, 34)
        Dim tnCostList As New TreeNode(My.Resources.ts480, 50, 50)
        Dim tnCostListFab As New TreeNode(My.Resources.ts495, 51, 51)
        Dim tnPOMngDO As New TreeNode(My.Resources.ts505, 53, 53)
        Dim tnStockMng As New TreeNode(My.Resources.ts511, 52, 52)
        Dim tnQCMng As New TreeNode(My.Resources.ts530, 54, 54)
        '-------------------------------------------------------------------------------
        'ขาย
        Dim tnPurchasing As New TreeNode(My.Resources.ts407, 28, 28)
        ' Unlike the other nodes, this one has different normal and selected images. It shows icon
        ' 27, then switches to icon 19 while selected.
        Dim tnSaleOrderReport As New TreeNode(My.Resources.ts10, 27, 19)
        Dim tnSaleItem As New TreeNode("", 8, 8)
        ' The sale group owns three children: tnPurchasing, tnSaleOrderReport and tnSaleItem.
        Dim tnSaleTxt As New TreeNode(My.Resources.ts422, 33, 33, New TreeNode() {tnPurchasing, tnSaleOrderReport, tnSaleItem})
        '-------------------------------------------------------------------------------
        'รายงาน
        Dim tnReportItem1 As New TreeNode("", 32, 32)
        Dim tnReportItem2 As New TreeNode("", 27, 27)
        ' The report group holds two items, using icons 32 and 27. Icon 27 matches the normal icon
        ' of tnSaleOrderReport.
        Dim tnReportTxt As New TreeNode(My.Resources.ts14, 33, 33, New TreeNode() {tnReportItem1, tnReportItem2})
        '-------------------------------------------------------------------------------
        Dim tnOperation1 As New TreeNode("", 14, 14)
        Dim tnOperation2 As New TreeNode("", 15, 15)
        Dim tnOperation3 As New TreeNode("", 16, 16)
        Dim tnOperation4 As New TreeNode("", 0, 0)
        Dim tnOperation5 As New TreeNode("", 22, 22)
        '-------------------------------------------------------------------------------
        Dim tnSalesMenu1 As New TreeNode("", 48, 48)
        Dim tnSalesMenu2 As New TreeNode("", 45, 45)
        Dim tnSalesMenu3 As New TreeNode("", 47, 47)
        Dim tnSalesMenu4 As New TreeNode("", 46, 46)
        Dim tnSalesMenu5 As New TreeNode("", 50, 50)
        Dim tnSalesMenu6 As New TreeNode("", 43, 43)
        Dim tnSalesMenu7 As New TreeNode("", 38, 38)
        Dim tnSalesMenu8 As New TreeNode("", 44, 44)
        Dim tnSalesMenu9 As New TreeNode("", 49, 49)
        Dim tnSalesMenu10 As New TreeNode("", 55, 55)
        ' The five purchasing nodes go flat into tvPurchasing. tnPurchasingMenu3 and tnSalesMenu7
        ' both use icon 38.
        Dim tnPurchasingMenu1 As New TreeNode("", 37, 37)
        Dim tnPurchasingMenu2 As New TreeNode("", 39, 39)
        Dim tnPurchasingMenu3 As New TreeNode("", 38, 38)
        Dim tnPurchasingMenu4 As New TreeNode("", 40, 40)
        Dim tnPurchasingMenu5 As New TreeNode("", 41, 41)
        '-------------------------------------------------------------------------------
        tvRC.Nodes.Clear()
        '-------------------------------------------------------------------------------
        tnRCGroupItem1.Name = ""
        ' Each leaf node gets its own 8.25-point regular Font object built here. Group nodes are
        ' given no NodeFont, so they draw with their tree view's font.
        tnRCGroupItem1.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem1.Text = ""
        tnRCGroupItem1.ToolTipText = ""

        ' These property assignments run after the constructor, so the value set here is the one
        ' shown. A change to an icon or caption has to be made in this block; changing the
        ' constructor arguments alone has no effect.
        tnRCGroupItem2.ImageIndex = 23
        tnRCGroupItem2.Name = ""
        tnRCGroupItem2.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem2.SelectedImageIndex = 23
        tnRCGroupItem2.Text = ""
        tnRCGroupItem2.ToolTipText = ""

        ' tnRCGroupItem3 was built without image indices, so 24 here is the first icon it
        ' receives. Its selected image is assigned by key rather than by index, unlike its
        ' siblings.
        tnRCGroupItem3.ImageIndex = 24
        tnRCGroupItem3.Name = ""
        tnRCGroupItem3.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem3.SelectedImageKey = ""
        tnRCGroupItem3.Text = ""
        tnRCGroupItem3.ToolTipText = ""

        tnRCGroupItem4.ImageIndex = 17
        tnRCGroupItem4.Name = ""
        tnRCGroupItem4.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem4.SelectedImageIndex = 17
        tnRCGroupItem4.Text = ""
        tnRCGroupItem4.ToolTipText = ""

        tnRCGroupItem5.ImageIndex = 16
        tnRCGroupItem5.Name = ""
        tnRCGroupItem5.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem5.SelectedImageIndex = 16
        tnRCGroupItem5.Text = ""
        tnRCGroupItem5.ToolTipText = ""

        tnRCGroupItem6.ImageIndex = 25
        tnRCGroupItem6.Name = ""
        tnRCGroupItem6.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem6.SelectedImageIndex = 25
        tnRCGroupItem6.Text = ""
        tnRCGroupItem6.ToolTipText = ""

        tnRCGroupItem7.ImageIndex = 6
        tnRCGroupItem7.Name = ""
        tnRCGroupItem7.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCGroupItem7.SelectedImageIndex = 6
        tnRCGroupItem7.Text = ""
        tnRCGroupItem7.ToolTipText = ""

        ' No NodeFont is set for this group header, so it follows tvRC's font instead of the fixed
        ' 8.25-point font its children get.
        tnRCGroupTxt.ImageIndex = 33
        tnRCGroupTxt.Name = ""
        tnRCGroupTxt.SelectedImageIndex = 33
        tnRCGroupTxt.Text = ""
        tnRCGroupTxt.ToolTipText = ""

        ' The caption assigned here is the same resource, ts406, already passed to the
        ' constructor.
        tnSale.ImageIndex = 26
        tnSale.Name = ""
        tnSale.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnSale.SelectedImageIndex = 26
        tnSale.Text = My.Resources.ts406
        tnSale.ToolTipText = ""

        tnRCItem1.ImageIndex = 1
        tnRCItem1.Name = ""
        tnRCItem1.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCItem1.SelectedImageIndex = 1
        tnRCItem1.Text = ""
        tnRCItem1.ToolTipText = ""

        tnRCItem2.ImageIndex = 12
        tnRCItem2.Name = ""
        tnRCItem2.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCItem2.SelectedImageIndex = 12
        tnRCItem2.Text = ""
        tnRCItem2.ToolTipText = ""

        tnRCItem3.ImageIndex = 13
        tnRCItem3.Name = ""
        tnRCItem3.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnRCItem3.SelectedImageIndex = 13
        tnRCItem3.Text = ""
        tnRCItem3.ToolTipText = ""

        tnCutFabric.ImageIndex = 34
        tnCutFabric.Name = ""
        tnCutFabric.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCutFabric.SelectedImageIndex = 34
        tnCutFabric.Text = My.Resources.ts451
        tnCutFabric.ToolTipText = ""

        tnCostList.ImageIndex = 50
        tnCostList.Name = ""
        tnCostList.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCostList.SelectedImageIndex = 50
        ' tnCostList through tnQCMng get no ToolTipText assignment here. Any tooltip they show
        ' comes from the constructor state.
        tnCostList.Text = My.Resources.ts480

        tnCostListFab.ImageIndex = 51
        tnCostListFab.Name = ""
        tnCostListFab.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCostListFab.SelectedImageIndex = 51
        tnCostListFab.Text = My.Resources.ts495

        tnPOMngDO.ImageIndex = 53
        tnPOMngDO.Name = ""
        tnPOMngDO.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnPOMngDO.SelectedImageIndex = 53
        tnPOMngDO.Text = My.Resources.ts505

        tnStockMng.ImageIndex = 52
        tnStockMng.Name = ""
        tnStockMng.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnStockMng.SelectedImageIndex = 52
        tnStockMng.Text = My.Resources.ts511

        tnQCMng.ImageIndex = 54
        tnQCMng.Name = ""
        tnQCMng.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnQCMng.SelectedImageIndex = 54
        tnQCMng.Text = My.Resources.ts530

        tnPurchasing.ImageIndex = 28
        tnPurchasing.Name = ""
        tnPurchasing.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnPurchasing.SelectedImageIndex = 28
        tnPurchasing.Text = My.Resources.ts407
        tnPurchasing.ToolTipText = ""

        tnSaleOrderReport.ImageIndex = 27
        tnSaleOrderReport.Name = ""
        tnSaleOrderReport.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' The selected image index 19 repeats the constructor's value. Both arguments must stay in
        ' step with this line, or this line will silently override them.
        tnSaleOrderReport.SelectedImageIndex = 19
        tnSaleOrderReport.Text = My.Resources.ts10
        tnSaleOrderReport.ToolTipText = ""

        tnSaleItem.ImageIndex = 8
        tnSaleItem.Name = ""
        tnSaleItem.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnSaleItem.SelectedImageIndex = 8
        tnSaleItem.Text = ""
        tnSaleItem.ToolTipText = ""

        ' The sale and report headers, like tnRCGroupTxt, are given a caption but no NodeFont.
        tnSaleTxt.ImageIndex = 33
        tnSaleTxt.Name = ""
        tnSaleTxt.SelectedImageIndex = 33
        tnSaleTxt.Text = My.Resources.ts422
        tnSaleTxt.ToolTipText = ""

        tnReportItem1.ImageIndex = 32
        tnReportItem1.Name = ""
        tnReportItem1.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnReportItem1.SelectedImageIndex = 32
        tnReportItem1.Text = ""
        tnReportItem1.ToolTipText = ""

        tnReportItem2.ImageIndex = 27
        tnReportItem2.Name = ""
        tnReportItem2.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnReportItem2.SelectedImageIndex = 27
        tnReportItem2.Text = ""
        tnReportItem2.ToolTipText = ""

        tnReportTxt.ImageIndex = 33
        tnReportTxt.Name = ""
        tnReportTxt.SelectedImageIndex = 33
        tnReportTxt.Text = My.Resources.ts14
        tnReportTxt.ToolTipText = ""

        ' The array order becomes the top-level order in tvRC: first the group node, then ten
        ' standalone nodes, then the sale and report groups. Children were already attached, so
        ' adding 13 nodes here places all 25 nodes.
        tvRC.Nodes.AddRange(New TreeNode() {tnRCGroupTxt, tnSale, tnRCItem1, tnRCItem2, tnRCItem3, _
                                            tnCutFabric, tnCostList, tnCostListFab, tnPOMngDO, tnStockMng, tnQCMng, _
                                            tnSaleTxt, tnReportTxt})

        '-------------------------------------------------------------------------------------

        tvUtil.Nodes.Clear()

        ' Among the nodes set up in this method, only the three warehouse children get a Name from
        ' resources. Name is the key that TreeNodeCollection lookups such as Find and ContainsKey
        ' match on.
        tnWarehouseProductGrp.ImageIndex = 17
        tnWarehouseProductGrp.Name = My.Resources.ts374
        ' The font family comes from a resource string, ts376. The other two warehouse children
        ' share a different resource, ts379.
        tnWarehouseProductGrp.NodeFont = New Font(My.Resources.ts376, 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnWarehouseProductGrp.SelectedImageIndex = 17
        tnWarehouseProductGrp.Text = My.Resources.ts377

        tnWarehouseProductCat.ImageIndex = 1
        tnWarehouseProductCat.Name = My.Resources.ts378
        tnWarehouseProductCat.NodeFont = New Font(My.Resources.ts379, 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnWarehouseProductCat.SelectedImageIndex = 1
        tnWarehouseProductCat.Text = My.Resources.ts380

        tnWarehouseSerial.ImageIndex = 17
        tnWarehouseSerial.Name = My.Resources.ts384
        tnWarehouseSerial.NodeFont = New Font(My.Resources.ts379, 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnWarehouseSerial.SelectedImageIndex = 17
        tnWarehouseSerial.Text = My.Resources.ts385

        ' The group header takes no font of its own, so it keeps tvUtil's font while its children
        ' use the resource-named family.
        tnWarehouseTxt.ImageIndex = 18
        tnWarehouseTxt.Name = ""
        tnWarehouseTxt.SelectedImageIndex = 18
        tnWarehouseTxt.Text = My.Resources.ts332

        tnCashCashAcc.ImageIndex = 12
        tnCashCashAcc.Name = ""
        tnCashCashAcc.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCashCashAcc.SelectedImageIndex = 12
        tnCashCashAcc.Text = My.Resources.ts31

        tnCashBankAcc.ImageIndex = 10
        tnCashBankAcc.Name = ""
        tnCashBankAcc.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCashBankAcc.SelectedImageIndex = 10
        tnCashBankAcc.Text = My.Resources.ts326

        tnCashOtherAcc.ImageIndex = 9
        tnCashOtherAcc.Name = ""
        tnCashOtherAcc.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCashOtherAcc.SelectedImageIndex = 9
        tnCashOtherAcc.Text = My.Resources.ts252

        ' tnCashAccount uses icon 9, the same as both tnCashOtherAcc and the value passed to its
        ' own constructor.
        tnCashAccount.ImageIndex = 9
        tnCashAccount.Name = ""
        tnCashAccount.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnCashAccount.SelectedImageIndex = 9
        tnCashAccount.Text = My.Resources.ts7

        tnCashTxt.ImageIndex = 18
        tnCashTxt.Name = ""
        tnCashTxt.SelectedImageIndex = 18
        tnCashTxt.Text = My.Resources.ts327

        ' tnHandcuffs is given no NodeFont, so it draws in tvUtil's font, unlike the cash and
        ' expense leaves.
        tnHandcuffs.ImageIndex = 21
        tnHandcuffs.Name = ""
        tnHandcuffs.SelectedImageIndex = 21
        tnHandcuffs.Text = My.Resources.ts134

        ' The header repeats the child's caption, ts134, and uses the shared group icon 18.
        tnHandcuffsTxt.ImageIndex = 18
        tnHandcuffsTxt.Name = ""
        tnHandcuffsTxt.SelectedImageIndex = 18
        tnHandcuffsTxt.Text = My.Resources.ts134

        tnExpense.ImageIndex = 16
        tnExpense.Name = ""
        tnExpense.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnExpense.SelectedImageIndex = 16
        tnExpense.Text = My.Resources.ts49

        tnExpenseTxt.ImageIndex = 18
        tnExpenseTxt.Name = ""
        tnExpenseTxt.SelectedImageIndex = 18
        tnExpenseTxt.Text = My.Resources.ts47

        tnOutSourceExpense.ImageIndex = 8
        tnOutSourceExpense.Name = ""
        tnOutSourceExpense.SelectedImageIndex = 8
        tnOutSourceExpense.Text = My.Resources.ts325

        tnOutSourceTxt.ImageIndex = 18
        tnOutSourceTxt.Name = ""
        tnOutSourceTxt.SelectedImageIndex = 18
        tnOutSourceTxt.Text = My.Resources.ts437

        ' This is where tnAdhesive first receives an icon, 23, since its constructor set none. The
        ' normal and selected indices are both 23, so selecting it does not change the icon.
        tnAdhesive.ImageIndex = 23
        tnAdhesive.Name = ""
        tnAdhesive.Text = My.Resources.ts66
        tnAdhesive.SelectedImageIndex = 23

        tnUtilTxt.ImageIndex = 18
        tnUtilTxt.Name = ""
        tnUtilTxt.SelectedImageIndex = 18
        tnUtilTxt.Text = My.Resources.ts469

        ' tvUtil gets six top-level group headers in this order: warehouse, cash, handcuffs,
        ' expense, outsource, util. Together they carry eleven children.
        tvUtil.Nodes.AddRange(New TreeNode() {tnWarehouseTxt, tnCashTxt, tnHandcuffsTxt, tnExpenseTxt, tnOutSourceTxt, tnUtilTxt})

        '-------------------------------------------------------------------------------------

        tvOperation.Nodes.Clear()

        ' The operation nodes each set the same icon for normal and selected state, so selection
        ' does not change their image. The icons are 14, 15, 16, 0 and 22.
        tnOperation1.ImageIndex = 14
        tnOperation1.Name = ""
        tnOperation1.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnOperation1.SelectedImageIndex = 14
        tnOperation1.Text = ""
        tnOperation1.ToolTipText = ""

        tnOperation2.ImageIndex = 15
        tnOperation2.Name = ""
        tnOperation2.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnOperation2.SelectedImageIndex = 15
        tnOperation2.Text = ""
        tnOperation2.ToolTipText = ""

        tnOperation3.ImageIndex = 16
        tnOperation3.Name = ""
        tnOperation3.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnOperation3.SelectedImageIndex = 16
        tnOperation3.Text = ""
        tnOperation3.ToolTipText = ""

        tnOperation4.ImageIndex = 0
        tnOperation4.Name = ""
        tnOperation4.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnOperation4.SelectedImageIndex = 0
        tnOperation4.Text = ""
        tnOperation4.ToolTipText = ""

        tnOperation5.ImageIndex = 22
        tnOperation5.Name = ""
        tnOperation5.NodeFont = New Font("", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        tnOperation5.SelectedImageIndex = 22
        tnOperation5.Text = ""
        tnOperation5.ToolTipText = ""

        ' Added in array order, so tnOperation1 is shown first and tnOperation5 last.
        tvOperation.Nodes.AddRange(New TreeNode() {tnOperation1, tnOperation2, tnOperation3, tnOperation4, tnOperation5})

        '-------------------------------------------------------------------------------------

        tvSales.Nodes.Clear()

        ' The sales and purchasing menu nodes get no NodeFont or ToolTipText, only a name, icons
        ' and caption.
        tnSalesMenu1.ImageIndex = 48
        tnSalesMenu1.Name = ""
        tnSalesMenu1.SelectedImageIndex = 48
        tnSalesMenu1.Text = ""

        tnSalesMenu2.ImageIndex = 45
        tnSalesMenu2.Name = ""
        tnSalesMenu2.SelectedImageIndex = 45
        tnSalesMenu2.Text = ""

        tnSalesMenu3.ImageIndex = 47
        tnSalesMenu3.Name = ""
        tnSalesMenu3.SelectedImageIndex = 47
        tnSalesMenu3.Text = ""

        tnSalesMenu4.ImageIndex = 46
        tnSalesMenu4.Name = ""
        tnSalesMenu4.SelectedImageIndex = 46
        tnSalesMenu4.Text = ""

        tnSalesMenu5.ImageIndex = 50
        tnSalesMenu5.Name = ""
        tnSalesMenu5.SelectedImageIndex = 50
        tnSalesMenu5.Text = ""

        tnSalesMenu6.ImageIndex = 43
        tnSalesMenu6.Name = ""
        tnSalesMenu6.SelectedImageIndex = 43
        tnSalesMenu6.Text = ""

        tnSalesMenu7.ImageIndex = 38
        tnSalesMenu7.Name = ""
        tnSalesMenu7.SelectedImageIndex = 38
        tnSalesMenu7.Text = ""

        tnSalesMenu8.ImageIndex = 44
        tnSalesMenu8.Name = ""
        tnSalesMenu8.SelectedImageIndex = 44
        tnSalesMenu8.Text = ""

        tnSalesMenu9.ImageIndex = 49
        tnSalesMenu9.Name = ""
        tnSalesMenu9.SelectedImageIndex = 49
        tnSalesMenu9.Text = ""

        tnSalesMenu10.ImageIndex = 55
        tnSalesMenu10.Name = ""
        tnSalesMenu10.SelectedImageIndex = 55
        tnSalesMenu10.Text = ""

        ' Ten nodes become tvSales's top level. Their display order follows the menu number, not
        ' the icon number.
        tvSales.Nodes.AddRange(New TreeNode() {tnSalesMenu1, tnSalesMenu2, tnSalesMenu3, tnSalesMenu4, tnSalesMenu5, _
                                               tnSalesMenu6, tnSalesMenu7, tnSalesMenu8, tnSalesMenu9, tnSalesMenu10})

        '-------------------------------------------------------------------------------------

        tvPurchasing.Nodes.Clear()

        ' The purchasing icons run 37, 39, 38, 40, 41, so their order does not follow the icon
        ' numbers.
        tnPurchasingMenu1.ImageIndex = 37
        tnPurchasingMenu1.Name = ""
        tnPurchasingMenu1.SelectedImageIndex = 37
        tnPurchasingMenu1.Text = ""

        tnPurchasingMenu2.ImageIndex = 39
        tnPurchasingMenu2.Name = ""
        tnPurchasingMenu2.SelectedImageIndex = 39
        tnPurchasingMenu2.Text = ""

        tnPurchasingMenu3.ImageIndex = 38
        tnPurchasingMenu3.Name = ""
        tnPurchasingMenu3.SelectedImageIndex = 38
        tnPurchasingMenu3.Text = ""

        tnPurchasingMenu4.ImageIndex = 40
        tnPurchasingMenu4.Name = ""
        tnPurchasingMenu4.SelectedImageIndex = 40
        tnPurchasingMenu4.Text = ""

        tnPurchasingMenu5.ImageIndex = 41
        tnPurchasingMenu5.Name = ""
        tnPurchasingMenu5.SelectedImageIndex = 41
        tnPurchasingMenu5.Text = ""

        ' tvPurchasing receives its five nodes in array order.
        tvPurchasing.Nodes.AddRange(New TreeNode() {tnPurchasingMenu1, tnPurchasingMenu2, tnPurchasingMenu3, tnPurchasingMenu4, tnPurchasingMenu5})

        '-------------------------------------------------------------------------------------

        tvreport.Nodes.Clear()
        ' Nodes.Add(key, text) sets each node's Name to the given code, such as 001 or 010, and
        ' shows the Thai caption, here a sales report. No image index is passed, so these nodes
        ' show the tree view's default image. The codes can be used to look a node up by key; they
        ' are not consecutive.
        tvreport.Nodes.Add("001", "รายงานขาย")
        ' Key 010 is the purchase report.
        tvreport.Nodes.Add("010", "รายงานซื้อ")
        ' Key 011 is the delivery note and invoice report.
        tvreport.Nodes.Add("011", "รายงานใบส่งของ/ใบแจ้งหนี้")
        ' Key 014 is the quotation and purchase order report.
        tvreport.Nodes.Add("014", "รายงานใบเสนอราคา/ใบสั่งซื้อ")
        ' Key 017 is the warehouse report, the last entry in tvreport.
        tvreport.Nodes.Add("017", "รายงานคลัง")

    End Sub

End Class
