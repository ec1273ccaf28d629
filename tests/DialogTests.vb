''' <summary>The dialog on a data set: its columns, roles and options.</summary>
Public Class DialogTests

    ''' <summary>
    ''' Open builds the form over the default CSV from Dialog.Data, whose header row is Name, Age,
    ''' Height, so the list must show those names in file order. The roles must have exactly these
    ''' texts in this order, because Assign and Remove find a role with Single, which throws when no
    ''' role or several roles match.
    ''' </summary>
    <Fact>
    Public Sub Opening_ListsEveryColumnAndDeclaresTheSixRoles()
        Using form As ConditionalHighlightingForm = Open(New ConditionalHighlightingSettings())
            ' The stub's AddVariable adds only each column's Name to the list, so the items are
            ' plain strings and compare directly with the expected array.
            Assert.Equal({"Name", "Age", "Height"}, Listed(form).Items.Cast(Of String)())
            Assert.Equal({"Columns to list", "Column 1 to highlight", "Column 2 to highlight", "Column 3 to highlight", "Column to Sort by", "Column to Page by"},
                         Roles(form).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal("Variables to assign:", form.varSelector.ColumnsToAssignTitle)
        End Using
    End Sub

    <Fact>
    Public Sub Assigning_FillsTheSettingsAndEnablesTheBoxes()
        ' The test keeps its own reference to the settings because Open hands the same object to
        ' the form as TaskModel, and the asserts read what the dialog wrote into it.
        Dim settings As New ConditionalHighlightingSettings()
        Using form As ConditionalHighlightingForm = Open(settings)
            ' Each Assign selects the column and the role, then clicks Add, so the stub raises
            ' VariableAssigned as a user's click would. Name goes to two roles, which the stub
            ' allows because its duplicate check looks only inside one role.
            Assign(form, "Columns to list", "Name")
            Assign(form, "Column 1 to highlight", "Age")
            Assign(form, "Column to Sort by", "Height")
            Assign(form, "Column to Page by", "Name")

            Assert.Equal({"Name"}, settings.ColumnsToList)
            Assert.Equal({"Age"}, settings.Column1ToHighlight)
            ' The first highlight column is expected in its text box and in the
            ' ColumnToHighlight_1 string, as well as in the Column1ToHighlight list.
            Assert.Equal("Age", form.tbColumnToHighlight_1.Text)
            Assert.Equal("Age", settings.ColumnToHighlight_1)
            Assert.Equal({"Height"}, settings.ColumnToSortBy)
            Assert.Equal({"Name"}, settings.ColumnToPageBy)
            ' A sort-by and a page-by column must enable their order and title boxes. Run is on
            ' because the list and column 1 are both filled.
            Assert.True(form.cbSortByOrder.Enabled)
            Assert.True(form.cbPageByOrder.Enabled)
            Assert.True(form.cbPageByTitle.Enabled)
            Assert.True(form.btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Run_IsDisabledWhileTheListOrColumn1IsEmpty()
        ' Traced: with nothing assigned, Run is off; with column 1 only, it stays off; with column
        ' 1 and the list, it is on; with column 1 removed again, it is off. So both roles are
        ' needed, and a removal must check again.
        Using form As ConditionalHighlightingForm = Open(New ConditionalHighlightingSettings())
            Assert.False(form.btnOK.Enabled)
            Assign(form, "Column 1 to highlight", "Age")
            Assert.False(form.btnOK.Enabled)
            Assign(form, "Columns to list", "Name")
            Assert.True(form.btnOK.Enabled)
            ' Remove looks up the role's child node by key. This works because the stub's
            ' AssignVariable adds each child with the column name as its key.
            Remove(form, "Column 1 to highlight", "Age")
            Assert.False(form.btnOK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Removing_ResetsTheRuleAndTheSortAndPageByBoxes()
        Dim settings As New ConditionalHighlightingSettings()
        Using form As ConditionalHighlightingForm = Open(settings)
            Assign(form, "Column 1 to highlight", "Age")
            Assign(form, "Column to Sort by", "Height")
            Assign(form, "Column to Page by", "Name")
            ' Every part of rule 1 and every sort and page option is set first, so each reset
            ' checked below differs from a value that was never set.
            form.cbOperator_1.SelectedItem = ">"
            form.tbValue_1.Text = "12"
            form.cbOperand_1.SelectedItem = "and"
            form.cbOperator2_1.SelectedItem = "<"
            form.tbValue2_1.Text = "16"
            form.cbLocation_1.SelectedItem = "_row_"
            ' SetCurColor raises ColorSelected in the stub, so the form receives the colour as if
            ' it had been picked in the dialog.
            form.scsBackgroundColor_1.SetCurColor(Color.Red)
            form.scsForegroundColor_1.SetCurColor(Color.Blue)
            form.cbSortByOrder.SelectedItem = "descending"
            form.cbPageByOrder.SelectedItem = "descending"
            form.cbPageByTitle.SelectedItem = "Val"

            Remove(form, "Column 1 to highlight", "Age")
            Remove(form, "Column to Sort by", "Height")
            Remove(form, "Column to Page by", "Name")

            Assert.Empty(settings.Column1ToHighlight)
            Assert.Empty(settings.ColumnToSortBy)
            Assert.Empty(settings.ColumnToPageBy)
            Assert.Equal("", form.tbColumnToHighlight_1.Text)
            Assert.Equal("", form.cbOperator_1.Text)
            Assert.Equal("", form.cbSortByOrder.Text)
            ' IsNullOrEmpty accepts either Nothing or an empty string as reset. The value is
            ' passed as the message, so a failure shows what was left.
            For Each value As String In {settings.ColumnToHighlight_1, settings.Operator_1, settings.Value_1, settings.Operand_1,
                                         settings.Operator2_1, settings.Value2_1, settings.Location_1,
                                         settings.SortByOrder, settings.PageByOrder, settings.PageByTitle}
                Assert.True(String.IsNullOrEmpty(value), value)
            Next
            ' A reset colour is expected as 0, the ToArgb of Color.Empty, which the stub's swatch
            ' draws as no colour.
            Assert.Equal(0, settings.BackgroundColor_1)
            Assert.Equal(0, settings.ForegroundColor_1)
            Assert.False(form.cbSortByOrder.Enabled)
            Assert.False(form.cbPageByOrder.Enabled)
            Assert.False(form.cbPageByTitle.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Options_AreStoredInTheSettings()
        Dim settings As New ConditionalHighlightingSettings()
        Using form As ConditionalHighlightingForm = Open(settings)
            form.tbTitleText.Text = "Class report"
            form.cbTitleFont.SelectedItem = "Thorndale AMT/B"
            form.cbTitleHeight.SelectedItem = "14 PT"
            ' FromArgb with three components gives alpha 255, so the stored integer carries that
            ' alpha byte and is negative as an Integer.
            form.scsTitleColor.SetCurColor(Color.FromArgb(&H33, &H66, &H99))
            form.cbOperator_2.SelectedItem = "missing"
            form.tbValue_2.Text = "'M'"
            form.cbOperand_2.SelectedItem = "or"
            form.cbOperator2_2.SelectedItem = ">="
            form.tbValue2_2.Text = "3"
            form.cbLocation_2.SelectedItem = "_col_"
            form.scsBackgroundColor_2.SetCurColor(Color.Yellow)
            form.scsForegroundColor_2.SetCurColor(Color.Green)

            Assert.Equal("Class report", settings.TitleText)
            Assert.Equal("Thorndale AMT/B", settings.TitleFont)
            Assert.Equal("14 PT", settings.TitleHeight)
            Assert.Equal(Color.FromArgb(&H33, &H66, &H99).ToArgb(), settings.TitleColor)
            Assert.Equal({"missing", "'M'", "or", ">=", "3", "_col_"},
                         {settings.Operator_2, settings.Value_2, settings.Operand_2, settings.Operator2_2, settings.Value2_2, settings.Location_2})
            Assert.Equal(Color.Yellow.ToArgb(), settings.BackgroundColor_2)
            Assert.Equal(Color.Green.ToArgb(), settings.ForegroundColor_2)
        End Using
    End Sub

End Class
