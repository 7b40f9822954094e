Imports System.Web.UI
Imports System.Web.UI.WebControls

' Host work-around: Mono's HtmlSelect empties its items whenever it is data-bound, even without a data source
' (.NET keeps them), so the rows' fixed option lists (Move To, Check Out Type) were lost when a list was shown.
' Each such select is handed its own items as its data source, so binding rebuilds the same options.
Partial Class MRD_CheckInOutList
    Protected Sub Rptr_ItemCreated(ByVal sender As Object, ByVal e As RepeaterItemEventArgs) Handles Rptrpatientlist.ItemCreated, Repeaterchkinlist.ItemCreated
        For Each ctrl As Control In e.Item.Controls
            Dim fixedSelect As HtmlControls.HtmlSelect = TryCast(ctrl, HtmlControls.HtmlSelect)
            If fixedSelect IsNot Nothing AndAlso fixedSelect.Items.Count > 0 Then
                fixedSelect.DataSource = New ArrayList(fixedSelect.Items)
                fixedSelect.DataTextField = "Text"
                fixedSelect.DataValueField = "Value"
            End If
        Next
    End Sub
End Class
