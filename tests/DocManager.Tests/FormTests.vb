Imports DocManager.Database

<Collection("Program")>
Public Class FormTests
    <Fact>
    Public Sub FieldsAreAddedRenamedValuedMovedAndDeleted()
        Program.NewDatabaseLoggedIn()
        Dim Form As Database.Form = Program.AddDocument("Pumpe").Document.Forms
        Program.Ui(Sub()
                       ' AddNewFormItem(-1) appends, while 0 inserts after the item at index 0.
                       ' Names are numbered as items are added: "Neues Feld", "Neues Feld 2", then
                       ' "Neues Feld 3" lands between them.
                       Form.AddNewFormItem(-1)
                       Form.AddNewFormItem(-1)
                       Form.AddNewFormItem(0)
                   End Sub)
        Assert.Equal({"Neues Feld", "Neues Feld 3", "Neues Feld 2"}, Form.FormItems.Select(Function(x) x.Name).ToArray)
        Dim Weight As FormItem = Form.FormItems(0)
        Assert.True(Program.Ui(Function() Weight.RenameFormItem("Gewicht")))
        ' Item names must be unique within a form, so a second "Gewicht" is refused.
        Assert.False(Program.Ui(Function() Form.FormItems(1).RenameFormItem("Gewicht")))
        Program.Ui(Sub() Weight.Value = "12 kg")
        ' A move up from index 0 stays at 0. Three moves down go 0, 1, 2 and then stop at the last
        ' index, 2.
        Program.Ui(Sub() Weight.MoveUpDown(True))
        Assert.Equal(0, Program.Ui(Function() Weight.GetIndex))
        Program.Ui(Sub() Weight.MoveUpDown(False))
        Program.Ui(Sub() Weight.MoveUpDown(False))
        Program.Ui(Sub() Weight.MoveUpDown(False))
        Assert.Equal(2, Program.Ui(Function() Weight.GetIndex))
        Program.Ui(Sub() Weight.DeleteFormItem())
        Assert.Equal({"Neues Feld 3", "Neues Feld 2"}, Form.FormItems.Select(Function(x) x.Name).ToArray)
    End Sub

    <Fact>
    Public Sub TemplateIsMadeNamedAppliedRenamedAndDeleted()
        Program.NewDatabaseLoggedIn()
        Dim Pump As Database.Form = Program.AddDocument("Pumpe").Document.Forms
        Dim Valve As Database.Form = Program.AddDocument("Ventil").Document.Forms
        Program.Ui(Sub()
                       Pump.AddNewFormItem(-1)
                       Pump.FormItems(0).RenameFormItem("Hersteller")
                       ' An empty template name gives "Neue Vorlage", as Motor shows below. Pump's
                       ' field "Hersteller" becomes part of the template.
                       Pump.AddNewFormTemplate("")
                   End Sub)
        Assert.True(Program.Ui(Function() Pump.RenameFormTemplate("Maschine")))
        ' Applying the template copies its field into Valve, and the copy is flagged as belonging
        ' to the template.
        Program.Ui(Sub() Valve.ChangeFormTemplate("Maschine"))
        Assert.Equal("Hersteller", Valve.FormItems.Single.Name)
        Assert.True(Valve.FormItems.Single.BelongsToFormTemplate)
        Dim Motor As Database.Form = Program.AddDocument("Motor").Document.Forms
        Program.Ui(Sub() Motor.AddNewFormTemplate(""))
        ' Template names are compared without case, so "maschine" clashes with "Maschine" and
        ' Motor keeps "Neue Vorlage".
        Assert.False(Program.Ui(Function() Motor.RenameFormTemplate("maschine")))
        Assert.Equal("Neue Vorlage", Motor.FormTemplateName)
        ' Renaming through Pump also renames the template on Valve, since both forms use the same
        ' template name.
        Assert.True(Program.Ui(Function() Pump.RenameFormTemplate("Aggregat")))
        Assert.Equal("Aggregat", Valve.FormTemplateName)
        ' Deleting the template removes its name from the list and leaves Valve with no fields
        ' that belong to a template.
        Program.Ui(Sub() Pump.DeleteFormTemplate())
        Assert.Equal({"Neue Vorlage"}, Program.Ui(Function() Database.Form.GetAllFormTemplateNames.ToArray))
        Assert.Empty(Program.Ui(Function() Valve.GetFormItemsBelongsToTemplate))
    End Sub

    <Fact>
    Public Sub FieldDeletedFromAllFormsIsGoneFromEveryDocument()
        Program.NewDatabaseLoggedIn()
        Dim Forms As Database.Form() = {Program.AddDocument("A").Document.Forms, Program.AddDocument("B").Document.Forms}
        Program.Ui(Sub()
                       For Each Form In Forms
                           Form.AddNewFormItem(-1)
                           Form.FormItems(0).RenameFormItem("Farbe")
                           Form.AddNewFormItem(-1)
                       Next
                   End Sub)
        ' Each form has "Farbe" and "Neues Feld", but the list holds each name only once.
        Assert.Equal({"Farbe", "Neues Feld"}, Program.Ui(Function() FormItem.GetAllFormItemNames.ToArray))
        ' This deletes "Farbe" from both forms, not only from the first.
        Program.Ui(Sub() Forms(0).FormItems(0).DeleteFormItemFromAllForms())
        Assert.Equal({"Neues Feld"}, Program.Ui(Function() FormItem.GetAllFormItemNames.ToArray))
    End Sub
End Class
