<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConditionalHighlightingForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.varSelector = New SAS.EG.Controls.SASVariableSelector
        Me.cbSortByOrder = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbPageByOrder = New System.Windows.Forms.ComboBox
        Me.tbTitleText = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cbTitleHeight = New System.Windows.Forms.ComboBox
        Me.cbTitleFont = New System.Windows.Forms.ComboBox
        Me.scsTitleColor = New SAS.SharedUI.Controls.SASColorSelector
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbPageByTitle = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.tbValue2_3 = New System.Windows.Forms.TextBox
        Me.tbValue2_2 = New System.Windows.Forms.TextBox
        Me.tbValue2_1 = New System.Windows.Forms.TextBox
        Me.cbOperator2_3 = New System.Windows.Forms.ComboBox
        Me.cbOperator2_2 = New System.Windows.Forms.ComboBox
        Me.cbOperator2_1 = New System.Windows.Forms.ComboBox
        Me.scsForegroundColor_3 = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsForegroundColor_2 = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsForegroundColor_1 = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsBackgroundColor_3 = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsBackgroundColor_2 = New SAS.SharedUI.Controls.SASColorSelector
        Me.scsBackgroundColor_1 = New SAS.SharedUI.Controls.SASColorSelector
        Me.cbLocation_3 = New System.Windows.Forms.ComboBox
        Me.cbLocation_2 = New System.Windows.Forms.ComboBox
        Me.cbLocation_1 = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbOperand_3 = New System.Windows.Forms.ComboBox
        Me.cbOperand_2 = New System.Windows.Forms.ComboBox
        Me.cbOperator_3 = New System.Windows.Forms.ComboBox
        Me.cbOperator_2 = New System.Windows.Forms.ComboBox
        Me.cbOperand_1 = New System.Windows.Forms.ComboBox
        Me.tbValue_3 = New System.Windows.Forms.TextBox
        Me.tbValue_1 = New System.Windows.Forms.TextBox
        Me.tbValue_2 = New System.Windows.Forms.TextBox
        Me.cbOperator_1 = New System.Windows.Forms.ComboBox
        Me.tbColumnToHighlight_3 = New System.Windows.Forms.TextBox
        Me.tbColumnToHighlight_2 = New System.Windows.Forms.TextBox
        Me.tbColumnToHighlight_1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(560, 527)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Run"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(700, 527)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'varSelector
        '
        Me.varSelector.CacheDirtyFlag = False
        Me.varSelector.CachePath = Nothing
        Me.varSelector.ColumnRolesTitle = ""
        Me.varSelector.ColumnsToAssignTitle = ""
        Me.varSelector.Location = New System.Drawing.Point(29, 38)
        Me.varSelector.Name = "varSelector"
        Me.varSelector.Size = New System.Drawing.Size(442, 217)
        Me.varSelector.TabIndex = 2
        '
        'cbSortByOrder
        '
        Me.cbSortByOrder.Enabled = False
        Me.cbSortByOrder.FormattingEnabled = True
        Me.cbSortByOrder.Items.AddRange(New Object() {"ascending", "descending"})
        Me.cbSortByOrder.Location = New System.Drawing.Point(563, 194)
        Me.cbSortByOrder.Name = "cbSortByOrder"
        Me.cbSortByOrder.Size = New System.Drawing.Size(121, 21)
        Me.cbSortByOrder.TabIndex = 81
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(560, 178)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "Sort by order"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(560, 218)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "Page by order"
        '
        'cbPageByOrder
        '
        Me.cbPageByOrder.Enabled = False
        Me.cbPageByOrder.FormattingEnabled = True
        Me.cbPageByOrder.Items.AddRange(New Object() {"ascending", "descending"})
        Me.cbPageByOrder.Location = New System.Drawing.Point(563, 234)
        Me.cbPageByOrder.Name = "cbPageByOrder"
        Me.cbPageByOrder.Size = New System.Drawing.Size(121, 21)
        Me.cbPageByOrder.TabIndex = 84
        '
        'tbTitleText
        '
        Me.tbTitleText.Location = New System.Drawing.Point(29, 314)
        Me.tbTitleText.Name = "tbTitleText"
        Me.tbTitleText.Size = New System.Drawing.Size(281, 20)
        Me.tbTitleText.TabIndex = 85
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(313, 292)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(28, 13)
        Me.Label18.TabIndex = 87
        Me.Label18.Text = "Font"
        '
        'cbTitleHeight
        '
        Me.cbTitleHeight.Items.AddRange(New Object() {"", "10 PT", "11 PT", "12 PT", "13 PT", "14 PT", "15 PT", "16 PT", "17 PT", "18 PT", "19 PT", "20 PT", "21 PT", "22 PT", "23 PT", "24 PT", "25 PT", "26 PT", "27 PT", "28 PT", "29 PT", "30 PT"})
        Me.cbTitleHeight.Location = New System.Drawing.Point(445, 316)
        Me.cbTitleHeight.Name = "cbTitleHeight"
        Me.cbTitleHeight.Size = New System.Drawing.Size(54, 21)
        Me.cbTitleHeight.TabIndex = 88
        '
        'cbTitleFont
        '
        Me.cbTitleFont.FormattingEnabled = True
        Me.cbTitleFont.Items.AddRange(New Object() {"", "Albany AMT ", "Albany AMT/B", "Albany AMT/I", "Albany AMT/B/I", "", "Cumberland AMT", "Cumberland AMT/B", "Cumberland AMT/I", "Cumberland AMT/B/I", "", "Thorndale AMT", "Thorndale AMT/B", "Thorndale AMT/I", "Thorndale AMT/B/I", "", "Times New Roman", "Times New Roman/B", "Times New Roman/I", "Times New Roman/B/I"})
        Me.cbTitleFont.Location = New System.Drawing.Point(316, 315)
        Me.cbTitleFont.Name = "cbTitleFont"
        Me.cbTitleFont.Size = New System.Drawing.Size(123, 21)
        Me.cbTitleFont.TabIndex = 90
        '
        'scsTitleColor
        '
        Me.scsTitleColor.Location = New System.Drawing.Point(513, 315)
        Me.scsTitleColor.Name = "scsTitleColor"
        Me.scsTitleColor.Size = New System.Drawing.Size(32, 22)
        Me.scsTitleColor.TabIndex = 89
        Me.scsTitleColor.ThemesEnabled = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(26, 292)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 23)
        Me.Label23.TabIndex = 86
        Me.Label23.Text = "Report Title"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(442, 291)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 20)
        Me.Label15.TabIndex = 91
        Me.Label15.Text = "Height"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(510, 291)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 20)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "Color"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(560, 291)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 23)
        Me.Label17.TabIndex = 93
        Me.Label17.Text = "Page by title"
        '
        'cbPageByTitle
        '
        Me.cbPageByTitle.Enabled = False
        Me.cbPageByTitle.FormattingEnabled = True
        Me.cbPageByTitle.Items.AddRange(New Object() {"None", "Var = Val", "Var is Val", "Var : Val", "Var Val", "Var for Val", "Val"})
        Me.cbPageByTitle.Location = New System.Drawing.Point(563, 313)
        Me.cbPageByTitle.Name = "cbPageByTitle"
        Me.cbPageByTitle.Size = New System.Drawing.Size(121, 21)
        Me.cbPageByTitle.TabIndex = 94
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(720, 376)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 172
        Me.Label12.Text = "Row/Col"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(655, 376)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 171
        Me.Label11.Text = "Fore"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(617, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 170
        Me.Label10.Text = "Back"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(697, 488)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 169
        Me.Label9.Text = "To"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(697, 446)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 168
        Me.Label8.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(697, 396)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 167
        Me.Label7.Text = "To"
        '
        'tbValue2_3
        '
        Me.tbValue2_3.Location = New System.Drawing.Point(445, 485)
        Me.tbValue2_3.Name = "tbValue2_3"
        Me.tbValue2_3.Size = New System.Drawing.Size(100, 20)
        Me.tbValue2_3.TabIndex = 166
        '
        'tbValue2_2
        '
        Me.tbValue2_2.Location = New System.Drawing.Point(445, 443)
        Me.tbValue2_2.Name = "tbValue2_2"
        Me.tbValue2_2.Size = New System.Drawing.Size(100, 20)
        Me.tbValue2_2.TabIndex = 165
        '
        'tbValue2_1
        '
        Me.tbValue2_1.Location = New System.Drawing.Point(445, 394)
        Me.tbValue2_1.Name = "tbValue2_1"
        Me.tbValue2_1.Size = New System.Drawing.Size(100, 20)
        Me.tbValue2_1.TabIndex = 164
        '
        'cbOperator2_3
        '
        Me.cbOperator2_3.FormattingEnabled = True
        Me.cbOperator2_3.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "missing"})
        Me.cbOperator2_3.Location = New System.Drawing.Point(385, 483)
        Me.cbOperator2_3.Name = "cbOperator2_3"
        Me.cbOperator2_3.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator2_3.TabIndex = 163
        '
        'cbOperator2_2
        '
        Me.cbOperator2_2.FormattingEnabled = True
        Me.cbOperator2_2.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "missing"})
        Me.cbOperator2_2.Location = New System.Drawing.Point(385, 442)
        Me.cbOperator2_2.Name = "cbOperator2_2"
        Me.cbOperator2_2.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator2_2.TabIndex = 162
        '
        'cbOperator2_1
        '
        Me.cbOperator2_1.FormattingEnabled = True
        Me.cbOperator2_1.Items.AddRange(New Object() {"", "=", "<>", "<", "<=", ">", ">="})
        Me.cbOperator2_1.Location = New System.Drawing.Point(385, 395)
        Me.cbOperator2_1.Name = "cbOperator2_1"
        Me.cbOperator2_1.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator2_1.TabIndex = 161
        '
        'scsForegroundColor_3
        '
        Me.scsForegroundColor_3.Location = New System.Drawing.Point(655, 481)
        Me.scsForegroundColor_3.Name = "scsForegroundColor_3"
        Me.scsForegroundColor_3.Size = New System.Drawing.Size(32, 22)
        Me.scsForegroundColor_3.TabIndex = 160
        Me.scsForegroundColor_3.ThemesEnabled = True
        '
        'scsForegroundColor_2
        '
        Me.scsForegroundColor_2.Location = New System.Drawing.Point(655, 440)
        Me.scsForegroundColor_2.Name = "scsForegroundColor_2"
        Me.scsForegroundColor_2.Size = New System.Drawing.Size(32, 22)
        Me.scsForegroundColor_2.TabIndex = 159
        Me.scsForegroundColor_2.ThemesEnabled = True
        '
        'scsForegroundColor_1
        '
        Me.scsForegroundColor_1.Location = New System.Drawing.Point(655, 392)
        Me.scsForegroundColor_1.Name = "scsForegroundColor_1"
        Me.scsForegroundColor_1.Size = New System.Drawing.Size(32, 22)
        Me.scsForegroundColor_1.TabIndex = 158
        Me.scsForegroundColor_1.ThemesEnabled = True
        '
        'scsBackgroundColor_3
        '
        Me.scsBackgroundColor_3.Location = New System.Drawing.Point(617, 482)
        Me.scsBackgroundColor_3.Name = "scsBackgroundColor_3"
        Me.scsBackgroundColor_3.Size = New System.Drawing.Size(32, 22)
        Me.scsBackgroundColor_3.TabIndex = 157
        Me.scsBackgroundColor_3.ThemesEnabled = True
        '
        'scsBackgroundColor_2
        '
        Me.scsBackgroundColor_2.Location = New System.Drawing.Point(617, 441)
        Me.scsBackgroundColor_2.Name = "scsBackgroundColor_2"
        Me.scsBackgroundColor_2.Size = New System.Drawing.Size(32, 22)
        Me.scsBackgroundColor_2.TabIndex = 156
        Me.scsBackgroundColor_2.ThemesEnabled = True
        '
        'scsBackgroundColor_1
        '
        Me.scsBackgroundColor_1.Location = New System.Drawing.Point(617, 392)
        Me.scsBackgroundColor_1.Name = "scsBackgroundColor_1"
        Me.scsBackgroundColor_1.Size = New System.Drawing.Size(32, 22)
        Me.scsBackgroundColor_1.TabIndex = 155
        Me.scsBackgroundColor_1.ThemesEnabled = True
        '
        'cbLocation_3
        '
        Me.cbLocation_3.FormattingEnabled = True
        Me.cbLocation_3.Items.AddRange(New Object() {"_col_", "_row_"})
        Me.cbLocation_3.Location = New System.Drawing.Point(723, 483)
        Me.cbLocation_3.Name = "cbLocation_3"
        Me.cbLocation_3.Size = New System.Drawing.Size(46, 21)
        Me.cbLocation_3.TabIndex = 148
        '
        'cbLocation_2
        '
        Me.cbLocation_2.FormattingEnabled = True
        Me.cbLocation_2.Items.AddRange(New Object() {"_col_", "_row_"})
        Me.cbLocation_2.Location = New System.Drawing.Point(723, 442)
        Me.cbLocation_2.Name = "cbLocation_2"
        Me.cbLocation_2.Size = New System.Drawing.Size(46, 21)
        Me.cbLocation_2.TabIndex = 147
        '
        'cbLocation_1
        '
        Me.cbLocation_1.FormattingEnabled = True
        Me.cbLocation_1.Items.AddRange(New Object() {"_col_", "_row_"})
        Me.cbLocation_1.Location = New System.Drawing.Point(723, 393)
        Me.cbLocation_1.Name = "cbLocation_1"
        Me.cbLocation_1.Size = New System.Drawing.Size(46, 21)
        Me.cbLocation_1.TabIndex = 146
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(551, 488)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 154
        Me.Label6.Text = "Then apply"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(551, 446)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 153
        Me.Label5.Text = "Then apply"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(551, 397)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 152
        Me.Label4.Text = "Then apply"
        '
        'cbOperand_3
        '
        Me.cbOperand_3.FormattingEnabled = True
        Me.cbOperand_3.Items.AddRange(New Object() {"and", "or"})
        Me.cbOperand_3.Location = New System.Drawing.Point(316, 482)
        Me.cbOperand_3.Name = "cbOperand_3"
        Me.cbOperand_3.Size = New System.Drawing.Size(63, 21)
        Me.cbOperand_3.TabIndex = 145
        '
        'cbOperand_2
        '
        Me.cbOperand_2.FormattingEnabled = True
        Me.cbOperand_2.Items.AddRange(New Object() {"and", "or"})
        Me.cbOperand_2.Location = New System.Drawing.Point(316, 442)
        Me.cbOperand_2.Name = "cbOperand_2"
        Me.cbOperand_2.Size = New System.Drawing.Size(63, 21)
        Me.cbOperand_2.TabIndex = 144
        '
        'cbOperator_3
        '
        Me.cbOperator_3.FormattingEnabled = True
        Me.cbOperator_3.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "missing"})
        Me.cbOperator_3.Location = New System.Drawing.Point(150, 483)
        Me.cbOperator_3.Name = "cbOperator_3"
        Me.cbOperator_3.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator_3.TabIndex = 139
        '
        'cbOperator_2
        '
        Me.cbOperator_2.FormattingEnabled = True
        Me.cbOperator_2.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "missing"})
        Me.cbOperator_2.Location = New System.Drawing.Point(150, 443)
        Me.cbOperator_2.Name = "cbOperator_2"
        Me.cbOperator_2.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator_2.TabIndex = 138
        '
        'cbOperand_1
        '
        Me.cbOperand_1.FormattingEnabled = True
        Me.cbOperand_1.Items.AddRange(New Object() {"", "and", "or"})
        Me.cbOperand_1.Location = New System.Drawing.Point(316, 395)
        Me.cbOperand_1.Name = "cbOperand_1"
        Me.cbOperand_1.Size = New System.Drawing.Size(63, 21)
        Me.cbOperand_1.TabIndex = 143
        '
        'tbValue_3
        '
        Me.tbValue_3.Location = New System.Drawing.Point(210, 484)
        Me.tbValue_3.Name = "tbValue_3"
        Me.tbValue_3.Size = New System.Drawing.Size(100, 20)
        Me.tbValue_3.TabIndex = 142
        '
        'tbValue_1
        '
        Me.tbValue_1.Location = New System.Drawing.Point(210, 395)
        Me.tbValue_1.Name = "tbValue_1"
        Me.tbValue_1.Size = New System.Drawing.Size(100, 20)
        Me.tbValue_1.TabIndex = 140
        '
        'tbValue_2
        '
        Me.tbValue_2.Location = New System.Drawing.Point(210, 443)
        Me.tbValue_2.Name = "tbValue_2"
        Me.tbValue_2.Size = New System.Drawing.Size(100, 20)
        Me.tbValue_2.TabIndex = 141
        '
        'cbOperator_1
        '
        Me.cbOperator_1.FormattingEnabled = True
        Me.cbOperator_1.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">="})
        Me.cbOperator_1.Location = New System.Drawing.Point(150, 395)
        Me.cbOperator_1.Name = "cbOperator_1"
        Me.cbOperator_1.Size = New System.Drawing.Size(54, 21)
        Me.cbOperator_1.TabIndex = 137
        '
        'tbColumnToHighlight_3
        '
        Me.tbColumnToHighlight_3.Location = New System.Drawing.Point(44, 484)
        Me.tbColumnToHighlight_3.Name = "tbColumnToHighlight_3"
        Me.tbColumnToHighlight_3.ReadOnly = True
        Me.tbColumnToHighlight_3.Size = New System.Drawing.Size(100, 20)
        Me.tbColumnToHighlight_3.TabIndex = 136
        '
        'tbColumnToHighlight_2
        '
        Me.tbColumnToHighlight_2.Location = New System.Drawing.Point(44, 443)
        Me.tbColumnToHighlight_2.Name = "tbColumnToHighlight_2"
        Me.tbColumnToHighlight_2.ReadOnly = True
        Me.tbColumnToHighlight_2.Size = New System.Drawing.Size(100, 20)
        Me.tbColumnToHighlight_2.TabIndex = 135
        '
        'tbColumnToHighlight_1
        '
        Me.tbColumnToHighlight_1.Location = New System.Drawing.Point(44, 395)
        Me.tbColumnToHighlight_1.Name = "tbColumnToHighlight_1"
        Me.tbColumnToHighlight_1.ReadOnly = True
        Me.tbColumnToHighlight_1.Size = New System.Drawing.Size(100, 20)
        Me.tbColumnToHighlight_1.TabIndex = 134
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 488)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 151
        Me.Label3.Text = "If"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 446)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "If"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 401)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "If"
        '
        'ConditionalHighlightingForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(806, 577)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tbValue2_3)
        Me.Controls.Add(Me.tbValue2_2)
        Me.Controls.Add(Me.tbValue2_1)
        Me.Controls.Add(Me.cbOperator2_3)
        Me.Controls.Add(Me.cbOperator2_2)
        Me.Controls.Add(Me.cbOperator2_1)
        Me.Controls.Add(Me.scsForegroundColor_3)
        Me.Controls.Add(Me.scsForegroundColor_2)
        Me.Controls.Add(Me.scsForegroundColor_1)
        Me.Controls.Add(Me.scsBackgroundColor_3)
        Me.Controls.Add(Me.scsBackgroundColor_2)
        Me.Controls.Add(Me.scsBackgroundColor_1)
        Me.Controls.Add(Me.cbLocation_3)
        Me.Controls.Add(Me.cbLocation_2)
        Me.Controls.Add(Me.cbLocation_1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbOperand_3)
        Me.Controls.Add(Me.cbOperand_2)
        Me.Controls.Add(Me.cbOperator_3)
        Me.Controls.Add(Me.cbOperator_2)
        Me.Controls.Add(Me.cbOperand_1)
        Me.Controls.Add(Me.tbValue_3)
        Me.Controls.Add(Me.tbValue_1)
        Me.Controls.Add(Me.tbValue_2)
        Me.Controls.Add(Me.cbOperator_1)
        Me.Controls.Add(Me.tbColumnToHighlight_3)
        Me.Controls.Add(Me.tbColumnToHighlight_2)
        Me.Controls.Add(Me.tbColumnToHighlight_1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbPageByTitle)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tbTitleText)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cbTitleHeight)
        Me.Controls.Add(Me.cbTitleFont)
        Me.Controls.Add(Me.scsTitleColor)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cbPageByOrder)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cbSortByOrder)
        Me.Controls.Add(Me.varSelector)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 300)
        Me.Name = "ConditionalHighlightingForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ConditionalHighlighting - custom add-in task created for SAS Enterprise Guide 4." & _
            "2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents varSelector As SAS.EG.Controls.SASVariableSelector
    Friend WithEvents cbSortByOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbPageByOrder As System.Windows.Forms.ComboBox
    Friend WithEvents tbTitleText As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbTitleHeight As System.Windows.Forms.ComboBox
    Friend WithEvents cbTitleFont As System.Windows.Forms.ComboBox
    Friend WithEvents scsTitleColor As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbPageByTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tbValue2_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbValue2_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbValue2_1 As System.Windows.Forms.TextBox
    Friend WithEvents cbOperator2_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperator2_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperator2_1 As System.Windows.Forms.ComboBox
    Friend WithEvents scsForegroundColor_3 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsForegroundColor_2 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsForegroundColor_1 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsBackgroundColor_3 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsBackgroundColor_2 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents scsBackgroundColor_1 As SAS.SharedUI.Controls.SASColorSelector
    Friend WithEvents cbLocation_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbLocation_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbLocation_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbOperand_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperand_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperator_3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperator_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbOperand_1 As System.Windows.Forms.ComboBox
    Friend WithEvents tbValue_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbValue_1 As System.Windows.Forms.TextBox
    Friend WithEvents tbValue_2 As System.Windows.Forms.TextBox
    Friend WithEvents cbOperator_1 As System.Windows.Forms.ComboBox
    Friend WithEvents tbColumnToHighlight_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbColumnToHighlight_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbColumnToHighlight_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
