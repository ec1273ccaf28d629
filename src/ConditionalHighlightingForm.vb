' Runs a dialog where the user assigns columns of the active data to six named roles and sets
' title, sort, page and up to three highlighting rules, writing each change straight into a
' ConditionalHighlightingSettings object. Consumer and TaskModel must both be set before the form
' loads. The Load handler reads the consumer's active data to fill the variable selector, defines
' the roles, copies every saved setting into the controls, and then reassigns the saved column
' names that still exist. While those names are reassigned the varLoading flag is true, so the
' assignment handler leaves the model's lists alone. After loading, the assign and deassign
' handlers keep the model's role lists and the dependent controls in step, and each control's
' change handler writes its value into the model.
Imports SAS.Shared.AddIns
Imports SAS.EG.Controls
Imports SAS.SharedUI.Controls
Imports System.Drawing

Public Class ConditionalHighlightingForm

    ''' <summary>
    ''' Source of ActiveData, which Load opens to read column metadata; it is set only through the
    ''' Consumer property.
    ''' </summary>
    Private _consumer As ISASTaskConsumer
    ''' <summary>
    ''' The settings object that Load reads and that every handler writes into; Load dereferences it
    ''' at once, so TaskModel must be assigned before the form is shown.
    ''' </summary>
    Private _taskModel As ConditionalHighlightingSettings

    ''' <summary>
    ''' These role names act as keys: the same string is passed to AddRole and AssignVariable and
    ''' compared with ea.RoleName in both assignment handlers, so a change here applies to all three
    ''' uses at once.
    ''' </summary>
    Private columns_to_list_Role As String = "Columns to list"
    Private column_1_to_highlight_Role As String = "Column 1 to highlight"
    Private column_2_to_highlight_Role As String = "Column 2 to highlight"
    Private column_3_to_highlight_Role As String = "Column 3 to highlight"
    Private column_to_sort_by_Role As String = "Column to Sort by"
    Private column_to_page_by_Role As String = "Column to Page by"

    'Class variable declaration
    Public Settings As ConditionalHighlightingSettings

    ''' <summary>
    ''' True while Load replays saved column names; during that time the VariableAssigned handler
    ''' skips its model updates and the color handlers skip their writes.
    ''' </summary>
    Private varLoading As Boolean

    ''' <summary>
    ''' Stores the argument only in Settings; Load and all handlers work through TaskModel, which
    ''' the caller assigns separately.
    ''' </summary>
    Public Sub New(ByVal settings As ConditionalHighlightingSettings)
        InitializeComponent()
        Me.Settings = settings
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        ' Any final actions before dialog closes...
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

        End If

        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Write-only; the stored consumer is read only by Load.
    ''' </summary>
    Public WriteOnly Property Consumer() As ISASTaskConsumer
        Set(ByVal value As ISASTaskConsumer)
            _consumer = value
        End Set
    End Property

    Public Property TaskModel() As ConditionalHighlightingSettings
        Get
            Return _taskModel
        End Get
        Set(ByVal value As ConditionalHighlightingSettings)
            _taskModel = value
        End Set
    End Property

    ''' <summary>
    ''' Order matters here: variables are added and roles defined before AssignVariable places saved
    ''' names, and UpdateControls runs last so the OK button reflects the restored assignments.
    ''' </summary>
    Private Sub ConditionalHighlightingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        varLoading = False
        varSelector.ColumnsToAssignTitle = "Variables to assign:"
        varSelector.ColumnRolesTitle = "Task role:"

        Dim colInfo As ISASTaskDataColumn
        Dim activeData As ISASTaskData
        activeData = _consumer.ActiveData
        activeData.Accessor.Open()
        Dim col As Integer
        Dim roleInfo As SASVariableSelector.AddRoleParams
        Dim varInfo As SASVariableSelector.AddVariableParams

        ' Adds one selector entry for each column index from 0 to ColumnCount - 1; data with no
        ' columns gives no variables, so the two required roles cannot be filled and OK stays
        ' disabled.
        For col = 0 To activeData.Accessor.ColumnCount - 1
            colInfo = activeData.Accessor.ColumnInfoByIndex(col)
            varInfo = GetVarParms(colInfo)
            varSelector.AddVariable(varInfo)
        Next

        ' The list role needs at least one column; no maximum is set for it here.
        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = columns_to_list_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 1
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)


        ' MinNumVars 1 with MaxNumVars 1 makes the first highlight column required and limited to
        ' exactly one variable.
        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = column_1_to_highlight_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 1
        roleInfo.MaxNumVars = 1
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)

        ' The second and third highlight roles are optional (minimum 0) and hold at most one
        ' column each.
        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = column_2_to_highlight_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 0
        roleInfo.MaxNumVars = 1
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)

        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = column_3_to_highlight_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 0
        roleInfo.MaxNumVars = 1
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)


        ' The sort-by and page-by roles are optional and set no maximum, so several columns can be
        ' assigned to each.
        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = column_to_sort_by_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 0
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)

        roleInfo = New SASVariableSelector.AddRoleParams
        roleInfo.Name = column_to_page_by_Role
        roleInfo.Type = SASVariableSelector.ROLETYPE.ROLE_ALL
        roleInfo.MinNumVars = 0
        roleInfo.Unique = False
        Me.varSelector.AddRole(roleInfo)

        activeData.Accessor.Close()

        ' Copies each stored scalar setting back into its control; text boxes raise TextChanged,
        ' and those handlers write the same value back into the model.
        cbSortByOrder.Text = TaskModel.SortByOrder
        cbPageByOrder.Text = TaskModel.PageByOrder
        tbTitleText.Text = TaskModel.TitleText
        cbTitleFont.Text = TaskModel.TitleFont
        cbTitleHeight.Text = TaskModel.TitleHeight
        ' Colors are kept as the Int32 from Color.ToArgb, and FromArgb reverses it: opaque red is
        ' stored as -65536 (&HFFFF0000) and comes back as alpha 255, red 255, green 0, blue 0.
        scsTitleColor.SetCurColor(Color.FromArgb(_taskModel.TitleColor))
        cbPageByTitle.Text = TaskModel.PageByTitle
        tbColumnToHighlight_1.Text = _taskModel.ColumnToHighlight_1
        tbColumnToHighlight_2.Text = _taskModel.ColumnToHighlight_2
        tbColumnToHighlight_3.Text = _taskModel.ColumnToHighlight_3
        cbOperator_1.Text = _taskModel.Operator_1
        cbOperator_2.Text = _taskModel.Operator_2
        cbOperator_3.Text = _taskModel.Operator_3
        tbValue_1.Text = _taskModel.Value_1
        tbValue_2.Text = _taskModel.Value_2
        tbValue_3.Text = _taskModel.Value_3
        cbOperand_1.Text = _taskModel.Operand_1
        cbOperand_2.Text = _taskModel.Operand_2
        cbOperand_3.Text = _taskModel.Operand_3
        cbOperator2_1.Text = _taskModel.Operator2_1
        cbOperator2_2.Text = _taskModel.Operator2_2
        cbOperator2_3.Text = _taskModel.Operator2_3
        tbValue2_1.Text = _taskModel.Value2_1
        tbValue2_2.Text = _taskModel.Value2_2
        tbValue2_3.Text = _taskModel.Value2_3
        cbLocation_1.Text = _taskModel.Location_1
        cbLocation_2.Text = _taskModel.Location_2
        cbLocation_3.Text = _taskModel.Location_3
        scsBackgroundColor_1.SetCurColor(Color.FromArgb(_taskModel.BackgroundColor_1))
        scsBackgroundColor_2.SetCurColor(Color.FromArgb(_taskModel.BackgroundColor_2))
        scsBackgroundColor_3.SetCurColor(Color.FromArgb(_taskModel.BackgroundColor_3))
        scsForegroundColor_1.SetCurColor(Color.FromArgb(_taskModel.ForegroundColor_1))
        scsForegroundColor_2.SetCurColor(Color.FromArgb(_taskModel.ForegroundColor_2))
        scsForegroundColor_3.SetCurColor(Color.FromArgb(_taskModel.ForegroundColor_3))

        ' Each saved list is replayed into its role; a name for which ColumnInfoByName returns
        ' Nothing is skipped, so a column absent from the current data is not assigned.
        If _taskModel.ColumnsToList.Count > 0 Then
            Try
                ' Raised before AssignVariable so that, if the selector reports the assignment
                ' through VariableAssigned, the handler does not add the name again to the list
                ' this For Each is enumerating.
                varLoading = True
                Dim columnToList As String
                For Each columnToList In _taskModel.ColumnsToList
                    colInfo = activeData.Accessor.ColumnInfoByName(columnToList)
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(columns_to_list_Role, columnToList)
                    End If
                Next columnToList
                varLoading = False
            Catch ex As Exception

            End Try
        End If

        ' The first highlight role allows a single variable, so this list normally holds one name.
        If _taskModel.Column1ToHighlight.Count > 0 Then
            Try
                varLoading = True
                Dim column1 As String
                For Each column1 In _taskModel.Column1ToHighlight
                    colInfo = activeData.Accessor.ColumnInfoByName(column1)
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(column_1_to_highlight_Role, column1)
                    End If
                Next column1
                varLoading = False
            Catch ex As Exception
            End Try
        End If

        If _taskModel.Column2ToHighlight.Count > 0 Then
            Try
                varLoading = True
                Dim column2 As String
                For Each column2 In _taskModel.Column2ToHighlight
                    colInfo = activeData.Accessor.ColumnInfoByName(column2)
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(column_2_to_highlight_Role, column2)
                    End If
                Next column2
                varLoading = False
            Catch ex As Exception
            End Try
        End If

        If _taskModel.Column3ToHighlight.Count > 0 Then
            Try
                varLoading = True
                Dim column3 As String
                For Each column3 In _taskModel.Column3ToHighlight
                    colInfo = activeData.Accessor.ColumnInfoByName(column3)
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(column_3_to_highlight_Role, column3)
                    End If
                Next column3
                varLoading = False
            Catch ex As Exception
            End Try
        End If

        ' Sort-by names are replayed the same way, and the sort order combo is enabled as each one
        ' is visited.
        If _taskModel.ColumnToSortBy.Count > 0 Then
            Try
                varLoading = True
                Dim columnSortBy As String
                For Each columnSortBy In _taskModel.ColumnToSortBy
                    colInfo = activeData.Accessor.ColumnInfoByName(columnSortBy)
                    ' Enabled before the existence check, so the combo is enabled whenever the
                    ' saved list is non-empty, even if none of its columns is found.
                    cbSortByOrder.Enabled = True
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(column_to_sort_by_Role, columnSortBy)
                    End If
                Next columnSortBy
                varLoading = False
            Catch ex As Exception
            End Try
        End If
        ' Page-by names are replayed the same way; the page order and page title combos are both
        ' enabled as each saved name is visited.
        If _taskModel.ColumnToPageBy.Count > 0 Then
            Try
                varLoading = True
                Dim pageBy As String
                For Each pageBy In _taskModel.ColumnToPageBy
                    colInfo = activeData.Accessor.ColumnInfoByName(pageBy)
                    cbPageByOrder.Enabled = True
                    cbPageByTitle.Enabled = True
                    If Not colInfo Is Nothing Then
                        Me.varSelector.AssignVariable(column_to_page_by_Role, pageBy)
                    End If
                Next pageBy
                varLoading = False
            Catch ex As Exception
            End Try
        End If
        ' Cleared again here so the flag is false even when an exception ended one of the loops
        ' above before its own reset.
        varLoading = False
        UpdateControls()
    End Sub

    ' Convert from ISASTaskDataColumn information to AddVariableParams
    Private Function GetVarParms(ByVal colInfo As ISASTaskDataColumn) As SASVariableSelector.AddVariableParams
        ' Copies name, label, format, informat and length from the data column; a Character group
        ' maps to VARTYPE.C and every other group maps to VARTYPE.N.
        Dim retVal As New SASVariableSelector.AddVariableParams

        retVal.Name = colInfo.Name
        retVal.Label = colInfo.Label
        retVal.Format = colInfo.Format
        retVal.Informat = colInfo.Informat
        retVal.MaxLength = colInfo.Length

        If (colInfo.Group = VariableGroup.Character) Then
            retVal.Type = VARTYPE.C
        Else
            retVal.Type = VARTYPE.N
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' OK is enabled only when the list role and the first highlight role each hold at least one
    ''' variable; for example, three listed columns with no first highlight column leave it
    ''' disabled. An exception from the selector also disables it.
    ''' </summary>
    Private Sub UpdateControls()
        Try

            ' Enable/disable the OK button
            If (varSelector.GetNumberOfAssignedVariables(columns_to_list_Role) <> 0 And varSelector.GetNumberOfAssignedVariables(column_1_to_highlight_Role) <> 0) Then
                btnOK.Enabled = True
            Else
                btnOK.Enabled = False
            End If
        Catch ex As Exception
            btnOK.Enabled = False
        End Try
    End Sub

    Private Sub varSelector_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles varSelector.Load

    End Sub

    ''' <summary>
    ''' Recomputes the OK state first; outside loading, it appends the name to the model list for
    ''' the matching role, and for highlight roles it shows element 0 in the text box, whose
    ''' TextChanged handler then stores it in ColumnToHighlight_n.
    ''' </summary>
    Private Sub varSelector_VariableAssigned(ByVal sender As System.Object, ByVal ea As VariableAssignedEventArgs) Handles varSelector.VariableAssigned

        UpdateControls()
        If Not varLoading Then

            If ea.RoleName = columns_to_list_Role Then
                ' user assigned a variable to the role of listing columns...
                _taskModel.ColumnsToList.Add(ea.VarName)
            End If
            If ea.RoleName = column_1_to_highlight_Role Then
                ' user assigned a variable to the role of first column to highlight...
                _taskModel.Column1ToHighlight.Add(ea.VarName)
                ' With MaxNumVars 1 the list normally holds only the name just added, so element 0
                ' is that name.
                tbColumnToHighlight_1.Text = _taskModel.Column1ToHighlight(0)

            End If
            If ea.RoleName = column_2_to_highlight_Role Then
                ' user assigned a variable to the role of second column to highlight...
                _taskModel.Column2ToHighlight.Add(ea.VarName)
                tbColumnToHighlight_2.Text = _taskModel.Column2ToHighlight(0)

            End If
            If ea.RoleName = column_3_to_highlight_Role Then
                ' user assigned a variable to the role of third column to highlight...
                _taskModel.Column3ToHighlight.Add(ea.VarName)
                tbColumnToHighlight_3.Text = _taskModel.Column3ToHighlight(0)

            End If
            ' Sort order is only meaningful once a sort column exists, so the combo is enabled on
            ' the first assignment.
            If ea.RoleName = column_to_sort_by_Role Then
                ' user assigned a variable to the sort by role...
                _taskModel.ColumnToSortBy.Add(ea.VarName)
                cbSortByOrder.Enabled = True
            End If
            ' A page-by column enables both the page order and the page title combos.
            If ea.RoleName = column_to_page_by_Role Then
                ' user assigned a variable to the page by role...
                _taskModel.ColumnToPageBy.Add(ea.VarName)
                cbPageByOrder.Enabled = True
                cbPageByTitle.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each removal is guarded by Contains, so only names the model actually holds are removed.
    ''' Removing a highlight column also resets every rule control in that slot, and each control
    ''' that changes raises its own handler, which carries the cleared value into the model.
    ''' </summary>
    Private Sub varSelector_VariableDeassigned(ByVal sender As System.Object, ByVal ea As VariableDeassignedEventArgs) Handles varSelector.VariableDeassigned

        UpdateControls()
        If ea.RoleName = columns_to_list_Role AndAlso _taskModel.ColumnsToList.Contains(ea.VarName) Then
            _taskModel.ColumnsToList.Remove(ea.VarName)
        End If
        If ea.RoleName = column_1_to_highlight_Role AndAlso _taskModel.Column1ToHighlight.Contains(ea.VarName) Then
            _taskModel.Column1ToHighlight.Remove(ea.VarName)
            ' The model field is cleared directly as well, because an already empty text box
            ' raises no TextChanged to do it.
            _taskModel.ColumnToHighlight_1 = ""
            tbColumnToHighlight_1.Text = ""
            cbOperator_1.SelectedIndex = -1
            tbValue_1.Text = ""
            cbOperand_1.SelectedIndex = -1
            cbOperator2_1.SelectedIndex = -1
            tbValue2_1.Text = ""
            ' Both colors for the slot return to each selector's automatic color.
            scsBackgroundColor_1.SetCurColor(Me.scsBackgroundColor_1.AutomaticColor)
            scsForegroundColor_1.SetCurColor(Me.scsForegroundColor_1.AutomaticColor)
            cbLocation_1.SelectedIndex = -1
        End If
        If ea.RoleName = column_2_to_highlight_Role AndAlso _taskModel.Column2ToHighlight.Contains(ea.VarName) Then
            _taskModel.Column2ToHighlight.Remove(ea.VarName)
            _taskModel.ColumnToHighlight_2 = ""
            tbColumnToHighlight_2.Text = ""
            cbOperator_2.SelectedIndex = -1
            tbValue_2.Text = ""
            cbOperand_2.SelectedIndex = -1
            cbOperator2_2.SelectedIndex = -1
            tbValue2_2.Text = ""
            scsBackgroundColor_2.SetCurColor(Me.scsBackgroundColor_2.AutomaticColor)
            scsForegroundColor_2.SetCurColor(Me.scsForegroundColor_2.AutomaticColor)
            cbLocation_2.SelectedIndex = -1
        End If
        If ea.RoleName = column_3_to_highlight_Role AndAlso _taskModel.Column3ToHighlight.Contains(ea.VarName) Then
            _taskModel.Column3ToHighlight.Remove(ea.VarName)
            _taskModel.ColumnToHighlight_3 = ""
            tbColumnToHighlight_3.Text = ""
            cbOperator_3.SelectedIndex = -1
            tbValue_3.Text = ""
            cbOperand_3.SelectedIndex = -1
            cbOperator2_3.SelectedIndex = -1
            tbValue2_3.Text = ""
            scsBackgroundColor_3.SetCurColor(Me.scsBackgroundColor_3.AutomaticColor)
            scsForegroundColor_3.SetCurColor(Me.scsForegroundColor_3.AutomaticColor)
            cbLocation_3.SelectedIndex = -1
        End If

        ' Removing a sort column clears and disables the sort order combo.
        If ea.RoleName = column_to_sort_by_Role AndAlso _taskModel.ColumnToSortBy.Contains(ea.VarName) Then
            _taskModel.ColumnToSortBy.Remove(ea.VarName)
            cbSortByOrder.SelectedIndex = -1
            cbSortByOrder.Enabled = False
        End If
        ' Removing a page-by column clears and disables both the page order and the page title
        ' combos.
        If ea.RoleName = column_to_page_by_Role AndAlso _taskModel.ColumnToPageBy.Contains(ea.VarName) Then
            _taskModel.ColumnToPageBy.Remove(ea.VarName)
            cbPageByOrder.SelectedIndex = -1
            cbPageByOrder.Enabled = False
            cbPageByTitle.SelectedIndex = -1
            cbPageByTitle.Enabled = False
        End If

        ' The OK state is computed again at exit; like the call at entry, it reads only the
        ' selector's assignment counts, not the model.
        UpdateControls()
    End Sub

    ''' <summary>
    ''' From here on, each handler writes its control into the model on every change, so the model
    ''' is already current when the dialog closes and nothing is copied back at OK; combo values are
    ''' stored as CStr of the selected item.
    ''' </summary>
    Private Sub cbSortByOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSortByOrder.SelectedIndexChanged
        _taskModel.SortByOrder = CStr(cbSortByOrder.SelectedItem)
    End Sub

    Private Sub cbPageByOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPageByOrder.SelectedIndexChanged
        _taskModel.PageByOrder = CStr(cbPageByOrder.SelectedItem)
    End Sub

    ''' <summary>
    ''' Title text is stored on every keystroke.
    ''' </summary>
    Private Sub tbTitleText_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTitleText.TextChanged
        _taskModel.TitleText = tbTitleText.Text
    End Sub

    Private Sub cbTitleFont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTitleFont.SelectedIndexChanged
        _taskModel.TitleFont = CStr(cbTitleFont.SelectedItem)
    End Sub

    Private Sub cbTitleHeight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTitleHeight.SelectedIndexChanged
        _taskModel.TitleHeight = CStr(cbTitleHeight.SelectedItem)
    End Sub

    ''' <summary>
    ''' Color writes are skipped while varLoading is true; otherwise the picked color is stored as
    ''' its Int32 ARGB value.
    ''' </summary>
    Private Sub scsTitleColor_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsTitleColor.ColorSelected
        If Not varLoading Then
            _taskModel.TitleColor = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    Private Sub cbPageByTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPageByTitle.SelectedIndexChanged
        _taskModel.PageByTitle = CStr(cbPageByTitle.SelectedItem)
    End Sub

    ''' <summary>
    ''' Also runs when the VariableAssigned handler or a deassignment sets this text box, which
    ''' keeps ColumnToHighlight_1 equal to the assigned column name.
    ''' </summary>
    Private Sub tbColumnToHighlight_1_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColumnToHighlight_1.TextChanged
        _taskModel.ColumnToHighlight_1 = tbColumnToHighlight_1.Text
    End Sub

    Private Sub tbColumnToHighlight_2_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColumnToHighlight_2.TextChanged
        _taskModel.ColumnToHighlight_2 = tbColumnToHighlight_2.Text
    End Sub

    Private Sub tbColumnToHighlight_3_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbColumnToHighlight_3.TextChanged
        _taskModel.ColumnToHighlight_3 = tbColumnToHighlight_3.Text
    End Sub

    ''' <summary>
    ''' The first comparison operator for each rule slot is stored as the selected item's text.
    ''' </summary>
    Private Sub cbOperator_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator_1.SelectedIndexChanged
        _taskModel.Operator_1 = CStr(cbOperator_1.SelectedItem)
    End Sub

    Private Sub cbOperator_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator_2.SelectedIndexChanged
        _taskModel.Operator_2 = CStr(cbOperator_2.SelectedItem)
    End Sub

    Private Sub cbOperator_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator_3.SelectedIndexChanged
        _taskModel.Operator_3 = CStr(cbOperator_3.SelectedItem)
    End Sub

    ''' <summary>
    ''' The comparison values are free text and are stored exactly as typed, without parsing.
    ''' </summary>
    Private Sub tbValue_1_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue_1.TextChanged
        _taskModel.Value_1 = tbValue_1.Text
    End Sub

    Private Sub tbValue_2_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue_2.TextChanged
        _taskModel.Value_2 = tbValue_2.Text
    End Sub

    Private Sub tbValue_3_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue_3.TextChanged
        _taskModel.Value_3 = tbValue_3.Text
    End Sub

    ''' <summary>
    ''' Operand and second operator and value follow the same write-through pattern for each of the
    ''' three slots.
    ''' </summary>
    Private Sub cbOperand_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperand_1.SelectedIndexChanged
        _taskModel.Operand_1 = CStr(cbOperand_1.SelectedItem)
    End Sub

    Private Sub cbOperand_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperand_2.SelectedIndexChanged
        _taskModel.Operand_2 = CStr(cbOperand_2.SelectedItem)
    End Sub

    Private Sub cbOperand_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperand_3.SelectedIndexChanged
        _taskModel.Operand_3 = CStr(cbOperand_3.SelectedItem)
    End Sub

    Private Sub cbOperator2_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator2_1.SelectedIndexChanged
        _taskModel.Operator2_1 = CStr(cbOperator2_1.SelectedItem)
    End Sub

    Private Sub cbOperator2_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator2_2.SelectedIndexChanged
        _taskModel.Operator2_2 = CStr(cbOperator2_2.SelectedItem)
    End Sub

    Private Sub cbOperator2_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOperator2_3.SelectedIndexChanged
        _taskModel.Operator2_3 = CStr(cbOperator2_3.SelectedItem)
    End Sub

    Private Sub tbValue2_1_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue2_1.TextChanged
        _taskModel.Value2_1 = tbValue2_1.Text
    End Sub

    Private Sub tbValue2_2_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue2_2.TextChanged
        _taskModel.Value2_2 = tbValue2_2.Text
    End Sub

    Private Sub tbValue2_3_Text(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbValue2_3.TextChanged
        _taskModel.Value2_3 = tbValue2_3.Text
    End Sub

    ''' <summary>
    ''' The location choice for each slot is stored as the selected item's text.
    ''' </summary>
    Private Sub cbLocation_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocation_1.SelectedIndexChanged
        _taskModel.Location_1 = CStr(cbLocation_1.SelectedItem)
    End Sub

    Private Sub cbLocation_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocation_2.SelectedIndexChanged
        _taskModel.Location_2 = CStr(cbLocation_2.SelectedItem)
    End Sub

    Private Sub cbLocation_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocation_3.SelectedIndexChanged
        _taskModel.Location_3 = CStr(cbLocation_3.SelectedItem)
    End Sub

    ''' <summary>
    ''' Background and foreground colors for the three slots use the same varLoading gate and ToArgb
    ''' storage as the title color.
    ''' </summary>
    Private Sub scsBackgroundColor_1_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsBackgroundColor_1.ColorSelected
        If Not varLoading Then
            _taskModel.BackgroundColor_1 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    Private Sub scsBackgroundColor_2_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsBackgroundColor_2.ColorSelected
        If Not varLoading Then
            _taskModel.BackgroundColor_2 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    Private Sub scsBackgroundColor_3_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsBackgroundColor_3.ColorSelected
        If Not varLoading Then
            _taskModel.BackgroundColor_3 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    Private Sub scsForegroundColor_1_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsForegroundColor_1.ColorSelected
        If Not varLoading Then
            _taskModel.ForegroundColor_1 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    Private Sub scsForegroundColor_2_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsForegroundColor_2.ColorSelected
        If Not varLoading Then
            _taskModel.ForegroundColor_2 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

    ''' <summary>
    ''' Last of the six slot color handlers; each one writes only its own model field.
    ''' </summary>
    Private Sub scsForegroundColor_3_ColorSelected(ByVal sender As Object, ByVal csea As SASColorSelectorColorSelectedEventArgs) Handles scsForegroundColor_3.ColorSelected
        If Not varLoading Then
            _taskModel.ForegroundColor_3 = csea.RGBColorValue.ToArgb()
        End If
    End Sub

End Class
