Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.WebControls

' Host work-arounds, for two places where Mono's Web Forms differ from .NET's and the page relies on .NET's:
' - HtmlSelect empties its items whenever it is data-bound, even without a data source, so the rows' fixed
'   option lists (Move To, Check Out Type) were lost: each such select gets its own items as its data source.
' - A Repeater bound to Nothing keeps its old item count in view state, so the list it cleared came back
'   (empty rows) on the next postback: a repeater left without controls forgets that count.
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

    Protected Sub Page_PreRenderComplete(ByVal sender As Object, ByVal e As EventArgs) Handles Me.PreRenderComplete
        Dim viewStateOf As PropertyInfo = GetType(Control).GetProperty("ViewState", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each list As Repeater In New Repeater() {Rptrpatientlist, Repeaterchkinlist, Rptrcheckout}
            If list.Controls.Count = 0 Then CType(viewStateOf.GetValue(list, Nothing), StateBag).Remove("Items")
        Next
    End Sub
End Class
