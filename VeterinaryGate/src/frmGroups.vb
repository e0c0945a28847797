''' <summary>
''' The pet groups (providers) and the kind each belongs to. The invoice lists join a group to its
''' kind, so a group needs one.
''' </summary>
Public Class frmGroups
    Inherits frmLookup

    Public Sub New()
        strCaption = "Pet Groups" : strNoun = "group" : Label1.Text = "Group name" : Label2.Text = "Kind"
        strTable = "groubs" : strId = "groub_id" : strName = "groub_name" : strCatCol = "groub_categ"
        strGrid = "select groubs.groub_id, groubs.groub_name as [Group], group_Type.cat_name as Kind, groubs.groub_categ from groubs left join group_Type on groubs.groub_categ = group_Type.cat_id order by groubs.groub_name"
        strCombo = "select cat_id as code,cat_name as name from group_Type order by cat_name"
        Opener = Function() frmPatFile.cmbGroup
    End Sub
End Class
