''' <summary>
''' Exercises the template screen opened from frmMain's menu: categories in dtgCategory, templates
''' in dtgTemplate, and the CategoryMaster and TemplateMast tables behind them. Helpers seed the
''' tables with SQL, raise grid clicks by reflection, and flatten query results and grid column 1
''' into strings for comparison. A click on a category row picks it for a new template or a delete,
''' and a double-click opens it for renaming. The save, open and delete buttons are driven through
''' Answer, so the prompts are checked along with the stored rows.
''' </summary>
Public Class TemplateTests
    Inherits ProgramTest

    Friend Shared Function OpenTemplates() As frmTemplate
        OpenMain().mnuTemplate.PerformClick()
        Return MyProject.Forms.frmTemplate
    End Function

    ''' <summary>Makes the row current and raises the grid's CellClick or CellDoubleClick.</summary>
    Friend Shared Sub Raise(ByVal grid As DataGridView, ByVal name As String, ByVal row As Integer)
        ' CellClick and CellDoubleClick can't be raised from outside the grid, so the protected On
        ' method taking DataGridViewCellEventArgs is found by name and invoked for column 1, the
        ' column that is also made current here.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        grid.GetType().GetMethod("On" & name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
                                 Nothing, {GetType(DataGridViewCellEventArgs)}, Nothing).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    Friend Shared Function Rows(ByVal sql As String) As String()
        ' Each row's values are joined with |, so a full CategoryMaster row reads as ID|Name.
        Return Query(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    Private Shared Function Listed(ByVal grid As DataGridView) As String()
        ' Column 1 of each grid holds the name that the tests compare.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray()
    End Function

    Private Shared Sub AddCategories(ByVal ParamArray names() As String)
        For Each name In names
            ' One insert per name, in the order given; CategoryID is not supplied, so the table
            ' assigns it.
            SaveQuery("INSERT INTO CategoryMaster (CategoryName) VALUES ('" & name & "')")
        Next
    End Sub

    Friend Shared Function CategoryID(ByVal name As String) As Long
        ' Rows(0) throws when no category has that name, so a category must be added before its ID
        ' is asked for.
        Return Query("select CategoryID from CategoryMaster where CategoryName='" & name & "'").Rows(0)(0)
    End Function

    Private Shared Sub AddTemplate(ByVal category As String, ByVal name As String, ByVal message As String, Optional ByVal deleted As Integer = 0)
        ' The category's ID is looked up by name first, so the category must already exist;
        ' deleted is stored as given, with 1 marking a template flagged as deleted.
        SaveQuery("INSERT INTO TemplateMast (TemplateName, TemplateMessage, CategoryID, IsDeleted) VALUES ('" & name & "', '" & message & "', " & CategoryID(category) & ", " & deleted & ")")
    End Sub

    ''' <summary>
    ''' The new-category panel disables grpOpen while it is shown; saving closes the panel, stores
    ''' the row and lists it.
    ''' </summary>
    <Fact>
    Sub NewCategoryIsSavedAndListed()
        ClearTables()
        Dim tpl = OpenTemplates()
        tpl.btnNewCategory.PerformClick()
        Assert.True(tpl.NewCategory.Visible)
        Assert.False(tpl.grpOpen.Enabled)
        tpl.txtCategory.Text = "Offers"
        Assert.Empty(Answer(Sub() tpl.btnSaveCat.PerformClick()))
        Assert.Equal({"Offers"}, Rows("select CategoryName from CategoryMaster"))
        Assert.Equal({"Offers"}, Listed(tpl.dtgCategory))
        Assert.False(tpl.NewCategory.Visible)
        Assert.True(tpl.grpOpen.Enabled)
    End Sub

    ''' <summary>
    ''' Row 1 is Wishes. Saving after the double-click keeps its CategoryID, so the rename updates
    ''' the existing row rather than adding one.
    ''' </summary>
    <Fact>
    Sub DoubleClickedCategoryIsRenamed()
        ClearTables()
        AddCategories("Offers", "Wishes")
        Dim id = CategoryID("Wishes")
        Dim tpl = OpenTemplates()
        Raise(tpl.dtgCategory, "CellDoubleClick", 1)
        Assert.Equal("Wishes", tpl.txtCategory.Text)
        tpl.txtCategory.Text = "Greetings"
        Assert.Empty(Answer(Sub() tpl.btnSaveCat.PerformClick()))
        Assert.Equal({id & "|Greetings", CategoryID("Offers") & "|Offers"}, Rows("select * from CategoryMaster order by CategoryName"))
        Assert.Equal({"Greetings", "Offers"}, Listed(tpl.dtgCategory))
    End Sub

    ''' <summary>
    ''' Blank text counts as empty, and the name check ignores case, so "offers" clashes with
    ''' Offers. The list is in name order, so row 2 is Wishes and row 0 is Offers. Offers still has
    ''' a live template, so its delete is refused without a question. Old, whose only template is
    ''' flagged deleted, is asked about and removed on Yes.
    ''' </summary>
    <Fact>
    Sub CategoryNamesMustBeGivenAndUniqueAndCategoriesWithTemplatesStay()
        ClearTables()
        AddCategories("Offers", "Wishes", "Old")
        AddTemplate("Offers", "Sale", "Half price")
        AddTemplate("Old", "Gone", "Deleted", 1)
        Dim tpl = OpenTemplates()
        tpl.btnNewCategory.PerformClick()
        tpl.txtCategory.Text = "  "
        Assert.Equal({"Please Enter Category"}, Answer(Sub() tpl.btnSaveCat.PerformClick()))
        tpl.txtCategory.Text = "offers"
        Assert.Equal({"Duplicate Category Not allowed"}, Answer(Sub() tpl.btnSaveCat.PerformClick()))
        tpl.btnCancelCat.PerformClick()
        ' A rename may keep the category's own name, but not take another's.
        Raise(tpl.dtgCategory, "CellDoubleClick", 2)
        tpl.txtCategory.Text = "Offers"
        Assert.Equal({"Duplicate Category Not allowed"}, Answer(Sub() tpl.btnSaveCat.PerformClick()))
        tpl.txtCategory.Text = "Wishes"
        Assert.Empty(Answer(Sub() tpl.btnSaveCat.PerformClick()))
        Assert.Equal({"Offers", "Old", "Wishes"}, Rows("select CategoryName from CategoryMaster order by CategoryName"))

        Raise(tpl.dtgCategory, "CellClick", 0)
        Assert.Equal({"Category can not be Deleted. Please remove Template first"}, Answer(Sub() tpl.btnDeleteCat.PerformClick(), DialogResult.Yes))
        ' Templates flagged as deleted don't keep a category; No keeps it.
        Raise(tpl.dtgCategory, "CellClick", 1)
        Assert.Equal({"Are you sure you want to Delete this Category?"}, Answer(Sub() tpl.btnDeleteCat.PerformClick(), DialogResult.No))
        Assert.Equal({"Are you sure you want to Delete this Category?", "Category Deleted Successfully"},
                     Answer(Sub() tpl.btnDeleteCat.PerformClick(), DialogResult.Yes))
        Assert.Equal({"Offers", "Wishes"}, Rows("select CategoryName from CategoryMaster order by CategoryName"))
        Assert.Equal({"Offers", "Wishes"}, Listed(tpl.dtgCategory))
    End Sub

    ''' <summary>
    ''' Clicking row 1 makes Wishes the default in cmbCategory. The message is stored with its line
    ''' break, IsDeleted starts False, and the template list shows the new template.
    ''' </summary>
    <Fact>
    Sub NewTemplateIsSavedInTheChosenCategory()
        ClearTables()
        AddCategories("Offers", "Wishes")
        Dim tpl = OpenTemplates()
        Raise(tpl.dtgCategory, "CellClick", 1)
        tpl.btnNewTemplate.PerformClick()
        Assert.True(tpl.Panel1.Visible)
        Assert.Equal("Wishes", tpl.cmbCategory.Text)
        tpl.txtTemplateName.Text = "Diwali"
        tpl.txtMessage.Text = "Happy Diwali" & vbCrLf & "from us"
        Assert.Equal({"Template Save Successfully"}, Answer(Sub() tpl.btnSave.PerformClick()))
        Assert.Equal({"Diwali|Happy Diwali" & vbCrLf & "from us|" & CategoryID("Wishes") & "|False"},
                     Rows("select TemplateName, TemplateMessage, CategoryID, IsDeleted from TemplateMast"))
        Assert.False(tpl.Panel1.Visible)
        Assert.Equal({"Diwali"}, Listed(tpl.dtgTemplate))
    End Sub

    ''' <summary>
    ''' The template list starts on Offers' templates, so moving Sale to Wishes with SelectedIndex 1
    ''' leaves that list empty after the update.
    ''' </summary>
    <Fact>
    Sub OpenedTemplateIsEdited()
        ClearTables()
        AddCategories("Offers", "Wishes")
        AddTemplate("Offers", "Sale", "Half price")
        Dim tpl = OpenTemplates()
        Assert.Equal({"Sale"}, Listed(tpl.dtgTemplate))
        tpl.btnOpen.PerformClick()
        Assert.Equal("Offers", tpl.cmbCategory.Text)
        Assert.Equal("Sale", tpl.txtTemplateName.Text)
        Assert.Equal("Half price", tpl.txtMessage.Text)
        tpl.cmbCategory.SelectedIndex = 1
        tpl.txtMessage.Text = "Best wishes"
        Assert.Equal({"Template Update Successfully"}, Answer(Sub() tpl.btnSave.PerformClick()))
        Assert.Equal({"Sale|Best wishes|" & CategoryID("Wishes")}, Rows("select TemplateName, TemplateMessage, CategoryID from TemplateMast"))
        Assert.Empty(Listed(tpl.dtgTemplate))
    End Sub

    ''' <summary>
    ''' Row 1 is Stock in name order; deleting it sets IsDeleted instead of removing the row.
    ''' </summary>
    <Fact>
    Sub DeletedTemplateIsFlaggedAndLeavesTheList()
        ClearTables()
        AddCategories("Offers")
        AddTemplate("Offers", "Sale", "Half price")
        AddTemplate("Offers", "Stock", "Last pieces")
        Dim tpl = OpenTemplates()
        Raise(tpl.dtgTemplate, "CellClick", 1)
        Assert.Equal({"Are you sure you want to Delete this Template?", "Template Deleted Successfully"},
                     Answer(Sub() tpl.btnDeleteTemp.PerformClick(), DialogResult.Yes))
        Assert.Equal({"Sale|False", "Stock|True"}, Rows("select TemplateName, IsDeleted from TemplateMast order by TemplateName"))
        Assert.Equal({"Sale"}, Listed(tpl.dtgTemplate))
    End Sub

    ''' <summary>
    ''' With no category, New Template only shows a message. After categories are added, going Home
    ''' and back reloads the screen. The name check ignores case within Offers, so SALE clashes with
    ''' Sale, and a blank message is refused. The natural join pairs each template with its category
    ''' name.
    ''' </summary>
    <Fact>
    Sub TemplatesNeedACategoryANameUniqueInItsCategoryAndAMessage()
        ClearTables()
        Dim tpl = OpenTemplates()
        Assert.Equal({"Please Create Category First"}, Answer(Sub() tpl.btnNewTemplate.PerformClick()))
        Assert.False(tpl.Panel1.Visible)
        AddCategories("Offers", "Wishes")
        AddTemplate("Offers", "Sale", "Half price")
        AddTemplate("Offers", "Gone", "Deleted", 1)
        MyProject.Forms.frmMain.mnuHome.PerformClick()
        tpl = OpenTemplates()
        tpl.btnNewTemplate.PerformClick()
        tpl.txtMessage.Text = "Text"
        Assert.Equal({"Please Enter Template Name"}, Answer(Sub() tpl.btnSave.PerformClick()))
        tpl.txtTemplateName.Text = "SALE"
        Assert.Equal({"Duplicate Template Name Not Allowed"}, Answer(Sub() tpl.btnSave.PerformClick()))
        tpl.txtTemplateName.Text = "Gone"
        tpl.txtMessage.Text = " "
        Assert.Equal({"Please Enter Message to Save Template"}, Answer(Sub() tpl.btnSave.PerformClick()))
        ' The same name in another category is a new template.
        tpl.cmbCategory.SelectedIndex = 1
        tpl.txtTemplateName.Text = "Sale"
        tpl.txtMessage.Text = "Text"
        Assert.Equal({"Template Save Successfully"}, Answer(Sub() tpl.btnSave.PerformClick()))
        ' An edit keeps its own name.
        tpl.btnOpen.PerformClick()
        Assert.Equal({"Template Update Successfully"}, Answer(Sub() tpl.btnSave.PerformClick()))
        Assert.Equal({"Gone|Offers", "Sale|Offers", "Sale|Wishes"},
                     Rows("select TemplateName, CategoryName from TemplateMast natural join CategoryMaster order by TemplateName, CategoryName"))
    End Sub

End Class
