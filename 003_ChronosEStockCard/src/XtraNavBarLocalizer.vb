' Supplies DevExpress NavBar strings for four navigation-pane ids from a resource set in this
' class's own assembly, and leaves every other id to the base localizer.
Imports System.Text
Imports DevExpress.XtraNavBar
Imports System.Resources

Public Class XtraNavBarLocalizer 'Chronos.EStockCard.XtraNavBarLocalizer.
    Inherits NavBarLocalizer

    Public Overrides Function GetLocalizedString(ByVal id As NavBarStringId) As String
        ' Each call builds a new ResourceManager. If a key is absent from the resource set,
        ' GetString returns Nothing instead of falling back to the base text.
        Dim rm As New ResourceManager("DevExpress.XtraNavBar.LocalizationRes", Me.GetType.Assembly)

        Select Case id
            Case NavBarStringId.NavPaneChevronHint
                Return rm.GetString("NavBarCollapseButtonToolTip")
            Case NavBarStringId.NavPaneMenuAddRemoveButtons
                Return rm.GetString("NavBarGroupControlAccDesription")
            Case NavBarStringId.NavPaneMenuShowFewerButtons
                Return rm.GetString("NavBarGroupControlContainerAccDesription")
            Case NavBarStringId.NavPaneMenuShowMoreButtons
                Return rm.GetString("NavBarGroupLinkContainerAccDesription")
        End Select

        ' Any other id gets the base localizer's text.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
