''' <summary>The task as the host runs it: Run and the saved state.</summary>
Public Class TaskTests

    <Fact>
    Public Sub Run_ReturnsTheProgramForTheDataSet()
        ' Shows the task twice on the same object, so the canceled first showing must not stop the
        ' second from returning RunNow.
        Dim task As New ConditionalHighlightingTask()
        task.Connect(New TaskConsumer(Data()))
        ' Cancel on an untouched form must report Canceled.
        Assert.Equal(ShowResult.Canceled, ShowTask(task, Sub(form) form.btnCancel.PerformClick()))

        Dim result As ShowResult = ShowTask(task,
            Sub(form)
                Assign(form, "Columns to list", "Name")
                Assign(form, "Columns to list", "Age")
                ' Assigning Age to the highlight role, with operator ">" and value "12", is what
                ' produces the compute block below.
                Assign(form, "Column 1 to highlight", "Age")
                form.cbOperator_1.SelectedItem = ">"
                form.tbValue_1.Text = "12"
                form.btnOK.PerformClick()
            End Sub)

        Assert.Equal(ShowResult.RunNow, result)
        ' The role values become the generated code: "Name Age" in the column statement, Age in
        ' the define and compute lines, and "Age > 12" as the condition. The style colors are not
        ' set by this test.
        Assert.Equal(String.Join(Environment.NewLine, {
            "",
            "options nobyline;",
            "",
            "proc report nowd data=WORK.pupils;",
            "  column Name Age ;",
            "  define Age / display;",
            "  compute Age;",
            "    if Age > 12 then call define (_col_,'style','style=[background=cxD06959 foreground=cx0000ff]');",
            "  endcomp;",
            "run;",
            ""}), task.SasCode)
    End Sub

    <Fact>
    Public Sub XmlState_RestoresValuesAndColumnsLeavingOutOnesTheDataLacks()
        Dim first As New ConditionalHighlightingTask()
        first.Connect(New TaskConsumer(Data()))
        ' This run's result is not checked; only its XmlState and SasCode are used later.
        ShowTask(first,
            Sub(form)
                Assign(form, "Columns to list", "Name")
                Assign(form, "Columns to list", "Height")
                Assign(form, "Column 1 to highlight", "Age")
                Assign(form, "Column 2 to highlight", "Height")
                Assign(form, "Column to Sort by", "Height")
                Assign(form, "Column to Page by", "Name")
                form.tbTitleText.Text = "Pupils"
                form.cbSortByOrder.SelectedItem = "descending"
                form.cbPageByTitle.SelectedItem = "Var is Val"
                form.cbOperator_1.SelectedItem = ">"
                form.tbValue_1.Text = "12"
                form.scsBackgroundColor_1.SetCurColor(Color.Orange)
                form.btnOK.PerformClick()
            End Sub)

        Dim second As New ConditionalHighlightingTask()
        ' The state is restored before Connect, and against a data set that has only Name and Age.
        second.XmlState = first.XmlState
        second.Connect(New TaskConsumer(Data("Name,Age", "Ann,13")))
        Dim result As ShowResult = ShowTask(second,
            Sub(form)
                ' Height is dropped from the list role because the new data lacks it, while Name
                ' stays.
                Assert.Equal({"Name"}, Role(form, "Columns to list").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                Assert.Equal(1, Role(form, "Column 1 to highlight").Nodes.Count)
                ' Both roles that held Height come back empty.
                Assert.Equal(0, Role(form, "Column 2 to highlight").Nodes.Count)
                Assert.Equal(0, Role(form, "Column to Sort by").Nodes.Count)
                Assert.Equal(1, Role(form, "Column to Page by").Nodes.Count)
                ' The text boxes keep their saved values, including "Height", even though that
                ' column is gone.
                Assert.Equal({"Pupils", "Age", "Height", ">", "12", "descending", "Var is Val"},
                             {form.tbTitleText.Text, form.tbColumnToHighlight_1.Text, form.tbColumnToHighlight_2.Text,
                              form.cbOperator_1.Text, form.tbValue_1.Text, form.cbSortByOrder.Text, form.cbPageByTitle.Text})
                Assert.True(form.btnOK.Enabled)
                form.btnOK.PerformClick()
            End Sub)

        Assert.Equal(ShowResult.RunNow, result)
        ' The regenerated code must match the first run's code exactly.
        Assert.Equal(first.SasCode, second.SasCode)
    End Sub

End Class
