' Fills the captions of two alert dialogs with text from the project's resource strings. Each
' function writes the form title, button texts and layout item labels on the form passed to it,
' and returns True without checking anything.
Imports System.Resources
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraCharts

Partial Public Class clsChronosLocalization

#Region "Module localization (DO NOT DELETE THIS LINE, used to track upgrade proccess)"

#Region "Form WithCRM"

#Region "Alerts"


    ''' <summary>
    ''' When b_rename is False this sets every caption it touches. When it is True the four layout
    ''' item labels are left alone.
    ''' </summary>
    Protected Function localizeAlertEventFrm(ByRef frm As XtraFrmAlertEvent, ByVal b_rename As Boolean) As Boolean

        frm.Text = My.Resources.String_XtraFrmAlertEvent_Text

        frm.cmdMove.Text = My.Resources.String_FrmAlertEvent_cmdMove_Text
        frm.cmdMoveAll.Text = My.Resources.String_FrmAlertEvent_cmdMoveAll_Text
        frm.cmdRemove.Text = My.Resources.String_FrmAlertEvent_cmdRemove_Text
        frm.cmdRemoveAll.Text = My.Resources.String_FrmAlertEvent_cmdRemoveAll_Text
        ' These OK and Cancel captions come from the same shared COM resources that the address
        ' book form uses.
        frm.cmdOk.Text = My.Resources.String_COM_cmdOK2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text


        ' When b_rename is True, these labels keep whatever text they already had.
        If Not b_rename Then
            frm.LayoutControlItem1.Text = My.Resources.String_FrmAlertEvent_LayoutControlItem1_Text
        End If

        If Not b_rename Then
            frm.LayoutControlItem10.Text = My.Resources.String_FrmAlertEvent_LayoutControlItem10_Text
        End If

        If Not b_rename Then
            frm.LayoutControlItem9.Text = My.Resources.String_FrmAlertEvent_LayoutControlItem9_Text
        End If

        If Not b_rename Then
            frm.LayoutControlItem2.Text = My.Resources.String_FrmAlertEvent_LayoutControlItem2_Text
        End If


        ' This runs only after all the texts are assigned. It receives the form's top-level
        ' Controls collection.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)


        Return True
    End Function

    Protected Function localizeAlertAdressBookFrm(ByRef frm As XtraFrmAlertAdressBook, _
                                                  ByVal b_rename As Boolean) As Boolean


        frm.Text = My.Resources.String_XtraFrmAlertAdressBook_Text

        ' This label is set whatever b_rename is, unlike the layout labels on the alert event
        ' form.
        frm.LayoutControlItem1.Text = My.Resources.String_FrmAlertAdressBook_LayoutControlItem1_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        frm.cmdOK.Text = My.Resources.String_COM_cmdOK2_Text

        Return True
    End Function

#End Region


#End Region

#End Region

End Class
