<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the dialog on a small CSV, with Consumer and TaskModel set as the task sets them, and
''' works the variable selector as a user does: pick a column and a role, then Add or Remove.
''' </summary>
Friend Module Dialog

    Friend Function WriteCsv(ByVal ParamArray lines As String()) As String
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllLines(path, lines)
        Return path
    End Function

    Friend Function Data() As CsvTaskData
        Return New CsvTaskData(WriteCsv("Name,Age,Height", "Ann,13,60.5", """Lee, Bob"",12,58"))
    End Function

    Friend Function Open(ByVal settings As ConditionalHighlightingSettings) As ConditionalHighlightingForm
        Dim form As New ConditionalHighlightingForm(settings)
        form.Consumer = New TaskConsumer(Data())
        form.TaskModel = settings
        form.Show()
        Return form
    End Function

    Friend Function Roles(ByVal form As ConditionalHighlightingForm) As TreeView
        Return CType(form.varSelector.Controls("tvRoles"), TreeView)
    End Function

    Friend Function Listed(ByVal form As ConditionalHighlightingForm) As ListBox
        Return CType(form.varSelector.Controls("lstVariables"), ListBox)
    End Function

    Friend Function Role(ByVal form As ConditionalHighlightingForm, ByVal name As String) As TreeNode
        Return Roles(form).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name)
    End Function

    Friend Sub Assign(ByVal form As ConditionalHighlightingForm, ByVal roleName As String, ByVal column As String)
        Listed(form).SelectedItem = column
        Roles(form).SelectedNode = Role(form, roleName)
        CType(form.varSelector.Controls("btnAdd"), Button).PerformClick()
    End Sub

    Friend Sub Remove(ByVal form As ConditionalHighlightingForm, ByVal roleName As String, ByVal column As String)
        Roles(form).SelectedNode = Role(form, roleName).Nodes(column)
        CType(form.varSelector.Controls("btnRemove"), Button).PerformClick()
    End Sub

End Module
