''' <summary>
''' Opens a modal, view-mode form for the sales document type chosen when the object is built.
''' ShowViewEditScreen maps each of eight enum values to its own form class. For each one it centres
''' the form, closes a docking panel, passes along the InitScreenInfo given to the constructor, sets
''' ScreenMode.View and turns m_CallFromReport on, then calls ShowDialog. The call therefore blocks
''' until the user closes that form. The delivery order form closes DockPanelSearch where the other
''' seven close DockPanelLeft. An enum value with no matching Case shows nothing and returns at
''' once.
''' </summary>
Public Class GetSalesViewScreen
    Private eType As XtraFrmMain.SalesModule
    Private InitScreen As InitScreenInfo
    Public Sub New(ByVal ViewScreen As XtraFrmMain.SalesModule, ByVal InitScreenInfo As InitScreenInfo)
        eType = ViewScreen
        InitScreen = InitScreenInfo
    End Sub

    Public Sub ShowViewEditScreen()
        Select Case eType
            Case XtraFrmMain.SalesModule.ViewCashSales
                Dim ZFrmCashSales As New XtraFrmCashSalesOrder
                ZFrmCashSales.StartPosition = FormStartPosition.CenterScreen
                ZFrmCashSales.DockPanelLeft.Close()
                ZFrmCashSales.m_InitScreenInfo = InitScreen
                ZFrmCashSales.m_ScreenMode = ScreenMode.View
                ZFrmCashSales.m_CallFromReport = True
                ZFrmCashSales.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesInvoice
                Dim ZFrmSalesInvoice As New XtraFrmInvoiceNo
                ZFrmSalesInvoice.StartPosition = FormStartPosition.CenterScreen
                ZFrmSalesInvoice.DockPanelLeft.Close()
                ZFrmSalesInvoice.m_InitScreenInfo = InitScreen
                ZFrmSalesInvoice.m_ScreenMode = ScreenMode.View
                ZFrmSalesInvoice.m_CallFromReport = True
                ZFrmSalesInvoice.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesQuote
                Dim ZFrmSalesQuote As New XtraFrmSalesQuotation
                ZFrmSalesQuote.StartPosition = FormStartPosition.CenterScreen
                ZFrmSalesQuote.DockPanelLeft.Close()
                ZFrmSalesQuote.m_InitScreenInfo = InitScreen
                ZFrmSalesQuote.m_ScreenMode = ScreenMode.View
                ZFrmSalesQuote.m_CallFromReport = True
                ZFrmSalesQuote.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesOrder
                Dim ZFrmSalesOrder As New XtraFrmNewSalesOrder
                ZFrmSalesOrder.StartPosition = FormStartPosition.CenterScreen
                ZFrmSalesOrder.DockPanelLeft.Close()
                ZFrmSalesOrder.m_InitScreenInfo = InitScreen
                ZFrmSalesOrder.m_ScreenMode = ScreenMode.View
                ZFrmSalesOrder.m_CallFromReport = True
                ZFrmSalesOrder.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesPicking
                Dim ZFrmPicking As New XtraFrmNewPickingList
                ZFrmPicking.StartPosition = FormStartPosition.CenterScreen
                ZFrmPicking.DockPanelLeft.Close()
                ZFrmPicking.m_InitScreenInfo = InitScreen
                ZFrmPicking.m_ScreenMode = ScreenMode.View
                ZFrmPicking.m_CallFromReport = True
                ZFrmPicking.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesPackList
                Dim ZFrmPackList As New XtraFrmPackList
                ZFrmPackList.StartPosition = FormStartPosition.CenterScreen
                ZFrmPackList.DockPanelLeft.Close()
                ZFrmPackList.m_InitScreenInfo = InitScreen
                ZFrmPackList.m_ScreenMode = ScreenMode.View
                ZFrmPackList.m_CallFromReport = True
                ZFrmPackList.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesShipping
                Dim ZFrmShipList As New XtraFrmShipList
                ZFrmShipList.StartPosition = FormStartPosition.CenterScreen
                ZFrmShipList.DockPanelLeft.Close()
                ZFrmShipList.m_InitScreenInfo = InitScreen
                ZFrmShipList.m_ScreenMode = ScreenMode.View
                ZFrmShipList.m_CallFromReport = True
                ZFrmShipList.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesDeliveryOrder
                Dim ZFrmDeliveryOrder As New XtraFrmSalesDeliveryOrder
                ZFrmDeliveryOrder.StartPosition = FormStartPosition.CenterScreen
                ZFrmDeliveryOrder.DockPanelSearch.Close()
                ZFrmDeliveryOrder.m_InitScreenInfo = InitScreen
                ZFrmDeliveryOrder.m_ScreenMode = ScreenMode.View
                ZFrmDeliveryOrder.m_CallFromReport = True
                ZFrmDeliveryOrder.ShowDialog()

            Case XtraFrmMain.SalesModule.ViewSalesReturn
                Dim ZFrmSalesReturn As New XtraFrmSalesReturn
                ZFrmSalesReturn.StartPosition = FormStartPosition.CenterScreen
                ZFrmSalesReturn.DockPanelLeft.Close()
                ZFrmSalesReturn.m_InitScreenInfo = InitScreen
                ZFrmSalesReturn.m_ScreenMode = ScreenMode.View
                ZFrmSalesReturn.m_CallFromReport = True
                ZFrmSalesReturn.ShowDialog()
        End Select

    End Sub
End Class
