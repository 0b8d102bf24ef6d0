Public Class GetPurchaseViewScreen
    ''' <summary>
    ''' Chooses which purchase form ShowViewEditScreen builds; it is set only in the constructor, so
    ''' every call on one instance opens the same kind of form.
    ''' </summary>
    Private eType As XtraFrmMain.PurchaseModule
    ''' <summary>
    ''' Passed unchanged to whichever form is opened, as that form's m_InitScreenInfo.
    ''' </summary>
    Private InitScreen As InitScreenInfo
    ''' <summary>
    ''' Keeps a reference to InitScreenInfo, not a copy.
    ''' </summary>
    Public Sub New(ByVal ViewScreen As XtraFrmMain.PurchaseModule, ByVal InitScreenInfo As InitScreenInfo)
        eType = ViewScreen
        InitScreen = InitScreenInfo
    End Sub

    ''' <summary>
    ''' Works like the sales version: opens a modal View-mode form for the chosen purchase document,
    ''' marked as called from a report. Values without a case open nothing.
    ''' </summary>
    Public Sub ShowViewEditScreen()
        ' Each case builds a new form, so calling ShowViewEditScreen twice opens two separate
        ' dialogs one after the other rather than reusing the first.
        Select Case eType
            Case XtraFrmMain.PurchaseModule.ViewPurchaseOrder
                Dim ZFrmPurchaseOrder As New XtraFrmPurchaseOrder
                ZFrmPurchaseOrder.StartPosition = FormStartPosition.CenterScreen
                ' Every purchase form closes DockPanelSearch, not DockPanelLeft, before it is
                ' shown.
                ZFrmPurchaseOrder.DockPanelSearch.Close()
                ' The init info, View mode and report flag are all set before ShowDialog, so the
                ' form already holds them when its Load handler runs during ShowDialog.
                ZFrmPurchaseOrder.m_InitScreenInfo = InitScreen
                ZFrmPurchaseOrder.m_ScreenMode = ScreenMode.View
                ZFrmPurchaseOrder.m_CallFromReport = True
                ' ShowDialog blocks until the user closes this form, so ShowViewEditScreen returns
                ' only after that.
                ZFrmPurchaseOrder.ShowDialog()

            Case XtraFrmMain.PurchaseModule.ViewGoodsReceiving
                Dim ZFrmGoodsReceiving As New XtraFrmGoodsReceiving
                ZFrmGoodsReceiving.StartPosition = FormStartPosition.CenterScreen
                ZFrmGoodsReceiving.DockPanelSearch.Close()
                ZFrmGoodsReceiving.m_InitScreenInfo = InitScreen
                ZFrmGoodsReceiving.m_ScreenMode = ScreenMode.View
                ZFrmGoodsReceiving.m_CallFromReport = True
                ZFrmGoodsReceiving.ShowDialog()

            Case XtraFrmMain.PurchaseModule.ViewPurchaseBill
                Dim ZFrmPurchaseBill As New XtraFrmPurchaseBill
                ZFrmPurchaseBill.StartPosition = FormStartPosition.CenterScreen
                ZFrmPurchaseBill.DockPanelSearch.Close()
                ZFrmPurchaseBill.m_InitScreenInfo = InitScreen
                ZFrmPurchaseBill.m_ScreenMode = ScreenMode.View
                ZFrmPurchaseBill.m_CallFromReport = True
                ZFrmPurchaseBill.ShowDialog()

            ' The variable name drops "Purchase", but the form is still XtraFrmPurchasePayment and
            ' gets the same setup as the other cases.
            Case XtraFrmMain.PurchaseModule.ViewPurchasePayment
                Dim ZFrmPayment As New XtraFrmPurchasePayment
                ZFrmPayment.StartPosition = FormStartPosition.CenterScreen
                ZFrmPayment.DockPanelSearch.Close()
                ZFrmPayment.m_InitScreenInfo = InitScreen
                ZFrmPayment.m_ScreenMode = ScreenMode.View
                ZFrmPayment.m_CallFromReport = True
                ZFrmPayment.ShowDialog()

            ' Goods return gets the same centred start position, closed search panel, View mode
            ' and report flag as the other four cases, so all five forms open alike apart from
            ' their type.
            Case XtraFrmMain.PurchaseModule.ViewGoodsReturn
                Dim ZFrmReturn As New XtraFrmGoodsReturn
                ZFrmReturn.StartPosition = FormStartPosition.CenterScreen
                ZFrmReturn.DockPanelSearch.Close()
                ZFrmReturn.m_InitScreenInfo = InitScreen
                ZFrmReturn.m_ScreenMode = ScreenMode.View
                ZFrmReturn.m_CallFromReport = True
                ZFrmReturn.ShowDialog()
        End Select
    End Sub
End Class
