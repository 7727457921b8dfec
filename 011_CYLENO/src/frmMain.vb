''' <summary>
''' The company tree beside the main menu: every company, the current one selected. Choosing a
''' company makes it the current company.
''' </summary>
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Const mstr_MODULE_NAME As String = "frmMain"

    Friend WithEvents tvwCompanies As TreeView

    Public Sub New()
        tvwCompanies = New TreeView
        tvwCompanies.Dock = DockStyle.Fill
        ' Keeps the current company highlighted while the tree does not have focus.
        tvwCompanies.HideSelection = False
        Controls.Add(tvwCompanies)
        Name = mstr_MODULE_NAME
        Text = "Companies"
        ' Without a control box the user cannot close this child window, so the company tree stays
        ' available.
        ControlBox = False
        StartPosition = FormStartPosition.Manual
        Location = New Point(0, 0)
        Size = New Size(300, 560)
    End Sub

    ''' <summary>
    ''' Lists the companies and selects the one named.
    ''' </summary>
    Public Sub PopulateTreeView(ByVal vstrCompanyName As String)
        Dim lobjCompanys As New DRADANIX.clsCompanys
        Dim lobjCompany As DRADANIX.clsCompany
        Dim lobjNode As TreeNode

        ' Cleared first so that calling this again rebuilds the list rather than adding
        ' duplicates.
        tvwCompanies.Nodes.Clear()
        If gobjDRADANIX.QGoldSelectCompanies(lobjCompanys) Then
            For Each lobjCompany In lobjCompanys.CollectionObj
                lobjNode = tvwCompanies.Nodes.Add(lobjCompany.CompanyName)
                lobjNode.Tag = lobjCompany
                ' Selection is by name: setting SelectedNode raises AfterSelect, and if two
                ' companies share the name the last one listed stays selected.
                If lobjCompany.CompanyName = vstrCompanyName Then tvwCompanies.SelectedNode = lobjNode
            Next
        End If
    End Sub

    Private Sub tvwCompanies_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvwCompanies.AfterSelect
        Try
            ' Each node's Tag holds its company, so the chosen node's company becomes current,
            ' then the user's settings for it are reloaded and the main window's menus refreshed.
            gobjGlobalData.CurrentCompany = CType(e.Node.Tag, DRADANIX.clsCompany)
            frmMDI.SelectUserCompany()
            If Application.OpenForms("frmMDI") IsNot Nothing Then CType(Application.OpenForms("frmMDI"), frmMDI).EnableMenu()
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
    End Sub

End Class
