<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the dialog on a small CSV, with Consumer and TaskModel set as the task sets them, and
''' works the variable selector as a user does: pick a column and a role, then Add or Remove.
''' </summary>
Friend Module Dialog

    ''' <summary>Writes the lines to pupils.csv in a new folder, so the member is "pupils".</summary>
    Friend Function Data(ByVal ParamArray lines As String()) As CsvTaskData
        If lines.Length = 0 Then
            lines = {"Name,Age,Height", "Ann,13,60.5", """Lee, Bob"",12,58"}
        End If
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.WriteAllLines(Path.Combine(folder, "pupils.csv"), lines)
        Return New CsvTaskData(Path.Combine(folder, "pupils.csv"), "WORK")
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

    ''' <summary>
    ''' Shows the task's dialog as the host does; once it is up, act works it and must close it.
    ''' </summary>
    Friend Function ShowTask(ByVal task As ConditionalHighlightingTask, ByVal act As Action(Of ConditionalHighlightingForm)) As ShowResult
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim form As ConditionalHighlightingForm = Application.OpenForms.OfType(Of ConditionalHighlightingForm)().FirstOrDefault()
                If form IsNot Nothing AndAlso form.Visible Then
                    timer.Stop()
                    Try
                        act(form)
                    Catch ex As Exception
                        failure = ex
                        form.Close()
                    End Try
                End If
            End Sub
        timer.Start()
        Dim result As ShowResult = task.Show(Nothing)
        timer.Dispose()
        If failure IsNot Nothing Then
            Throw New Exception(failure.Message, failure)
        End If
        Return result
    End Function

    Friend Sub Remove(ByVal form As ConditionalHighlightingForm, ByVal roleName As String, ByVal column As String)
        Roles(form).SelectedNode = Role(form, roleName).Nodes(column)
        CType(form.varSelector.Controls("btnRemove"), Button).PerformClick()
    End Sub

End Module
