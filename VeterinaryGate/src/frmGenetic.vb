''' <summary>
''' The breeds, each of one pet type; the animal file lists the breeds of the type chosen.
''' </summary>
Public Class frmGenetic
    Inherits frmLookup

    Public Sub New()
        strCaption = "Breeds" : strNoun = "breed" : Label1.Text = "Breed" : Label2.Text = "Pet type"
        strTable = "Genitic" : strId = "id" : strName = "Genitic" : strCatCol = "Type_Id"
        strGrid = "select Genitic.id, Genitic.Genitic as Breed, Pet_Type.Pet_Type as [Pet type], Genitic.Type_Id from Genitic left join Pet_Type on Genitic.Type_Id = Pet_Type.Type_Id order by Genitic.Genitic"
        strCombo = "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type"
        Opener = Function() frmPatFile.cmbGenitic
    End Sub
End Class
