Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' An HtmlSelect that keeps the options written in its markup when it is data bound without a
    ''' data source, as .NET's does. Mono's HtmlSelect empties its items on every DataBind, so the
    ''' relation combos inside the repeater would lose their options when the grid is bound.
    ''' </summary>
    Public Class ListItemsHtmlSelect
        Inherits HtmlSelect

        Protected Overrides Sub OnDataBinding(ByVal e As EventArgs)
            Dim parsedItems(Items.Count - 1) As ListItem
            Items.CopyTo(parsedItems, 0)
            MyBase.OnDataBinding(e)
            If DataSource Is Nothing AndAlso DataSourceID = "" Then
                Items.AddRange(parsedItems)
            End If
        End Sub

    End Class

End Namespace
