' Stand-in for the client's SAS.EG.Controls assembly, which can't be had here: a working variable
' selector with only the members that this project calls. The data's columns are listed on the
' left, the roles on the right with their assigned columns below each; pick a column and a role
' and press Add, or pick an assigned column and press Remove.
Namespace SAS.EG.Controls

    Public Enum VARTYPE
        C
        N
    End Enum

    Public Class VariableAssignedEventArgs
        Inherits EventArgs

        Public ReadOnly RoleName As String
        Public ReadOnly VarName As String

        Public Sub New(ByVal roleName As String, ByVal varName As String)
            Me.RoleName = roleName
            Me.VarName = varName
        End Sub
    End Class

    Public Class VariableDeassignedEventArgs
        Inherits VariableAssignedEventArgs

        Public Sub New(ByVal roleName As String, ByVal varName As String)
            MyBase.New(roleName, varName)
        End Sub
    End Class

    Public Class SASVariableSelector
        Inherits UserControl

        Public Enum ROLETYPE
            ROLE_ALL
        End Enum

        ''' <summary>A role; a MaxNumVars of 0 (unset) means no maximum.</summary>
        Public Class AddRoleParams
            Public Name As String
            Public Type As ROLETYPE
            Public MinNumVars As Integer
            Public MaxNumVars As Integer
            Public Unique As Boolean
        End Class

        Public Class AddVariableParams
            Public Name As String
            Public Label As String
            Public Format As String
            Public Informat As String
            Public MaxLength As Integer
            Public Type As VARTYPE
        End Class

        Public Event VariableAssigned(ByVal sender As Object, ByVal ea As VariableAssignedEventArgs)
        Public Event VariableDeassigned(ByVal sender As Object, ByVal ea As VariableDeassignedEventArgs)

        Public Property CacheDirtyFlag As Boolean
        Public Property CachePath As String

        Private ReadOnly lblVariables As New Label
        Private ReadOnly lblRoles As New Label
        Private ReadOnly lstVariables As New ListBox With {.Name = "lstVariables"}
        Private ReadOnly tvRoles As New TreeView With {.Name = "tvRoles", .HideSelection = False}
        Private ReadOnly btnAdd As New Button With {.Name = "btnAdd", .Text = "Add >"}
        Private ReadOnly btnRemove As New Button With {.Name = "btnRemove", .Text = "< Remove"}

        Public Sub New()
            Controls.AddRange(New Control() {lblVariables, lblRoles, lstVariables, tvRoles, btnAdd, btnRemove})
            AddHandler btnAdd.Click, AddressOf btnAdd_Click
            AddHandler btnRemove.Click, AddressOf btnRemove_Click
        End Sub

        Public Property ColumnsToAssignTitle As String
            Get
                Return lblVariables.Text
            End Get
            Set(ByVal value As String)
                lblVariables.Text = value
            End Set
        End Property

        Public Property ColumnRolesTitle As String
            Get
                Return lblRoles.Text
            End Get
            Set(ByVal value As String)
                lblRoles.Text = value
            End Set
        End Property

        Public Sub AddVariable(ByVal info As AddVariableParams)
            lstVariables.Items.Add(info.Name)
        End Sub

        Public Sub AddRole(ByVal info As AddRoleParams)
            tvRoles.Nodes.Add(New TreeNode(info.Name) With {.Tag = info})
            tvRoles.ExpandAll()
        End Sub

        ''' <summary>
        ''' Adds the column to the role and raises VariableAssigned, unless the role holds it
        ''' already or is full.
        ''' </summary>
        Public Sub AssignVariable(ByVal role As String, ByVal name As String)
            Dim roleNode As TreeNode = FindRole(role)
            Dim info As AddRoleParams = CType(roleNode.Tag, AddRoleParams)
            If roleNode.Nodes.ContainsKey(name) OrElse (info.MaxNumVars > 0 AndAlso roleNode.Nodes.Count >= info.MaxNumVars) Then
                Return
            End If
            roleNode.Nodes.Add(name, name)
            roleNode.Expand()
            RaiseEvent VariableAssigned(Me, New VariableAssignedEventArgs(role, name))
        End Sub

        Public Function GetNumberOfAssignedVariables(ByVal role As String) As Integer
            Return FindRole(role).Nodes.Count
        End Function

        Private Function FindRole(ByVal role As String) As TreeNode
            For Each node As TreeNode In tvRoles.Nodes
                If node.Text = role Then
                    Return node
                End If
            Next
            Throw New ArgumentException("No role named " & role, "role")
        End Function

        Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim picked As TreeNode = tvRoles.SelectedNode
            If lstVariables.SelectedItem IsNot Nothing AndAlso picked IsNot Nothing Then
                AssignVariable(If(picked.Parent, picked).Text, CStr(lstVariables.SelectedItem))
            End If
        End Sub

        Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim picked As TreeNode = tvRoles.SelectedNode
            If picked IsNot Nothing AndAlso picked.Parent IsNot Nothing Then
                Dim role As String = picked.Parent.Text
                picked.Remove()
                RaiseEvent VariableDeassigned(Me, New VariableDeassignedEventArgs(role, picked.Text))
            End If
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim listWidth As Integer = Math.Max(0, (ClientSize.Width - 90) \ 2)
            Dim listHeight As Integer = Math.Max(0, ClientSize.Height - 20)
            lblVariables.SetBounds(0, 0, listWidth, 18)
            lstVariables.SetBounds(0, 20, listWidth, listHeight)
            btnAdd.SetBounds(listWidth + 5, 60, 80, 23)
            btnRemove.SetBounds(listWidth + 5, 90, 80, 23)
            lblRoles.SetBounds(listWidth + 90, 0, listWidth, 18)
            tvRoles.SetBounds(listWidth + 90, 20, listWidth, listHeight)
        End Sub

    End Class

End Namespace
