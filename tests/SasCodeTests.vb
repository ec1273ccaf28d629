''' <summary>The rules by which GetSasCode writes the report program.</summary>
Public Class SasCodeTests

    ''' <summary>
    ''' Rules lists Name, Age and Height and puts each highlight column both in its
    ''' ColumnToHighlight_n string and in its role list. c1 is added to its list even when empty,
    ''' while an empty c2 or c3 leaves that list empty.
    ''' </summary>
    Private Shared Function Rules(ByVal c1 As String, Optional ByVal c2 As String = "", Optional ByVal c3 As String = "") As ConditionalHighlightingSettings
        Dim settings As New ConditionalHighlightingSettings With {.ColumnToHighlight_1 = c1, .ColumnToHighlight_2 = c2, .ColumnToHighlight_3 = c3}
        settings.ColumnsToList.AddRange({"Name", "Age", "Height"})
        settings.Column1ToHighlight.Add(c1)
        settings.Column2ToHighlight.AddRange({c2}.Where(Function(c) c <> ""))
        settings.Column3ToHighlight.AddRange({c3}.Where(Function(c) c <> ""))
        Return settings
    End Function

    ''' <summary>
    ''' Splitting with StringSplitOptions.None keeps empty lines as entries, so positions counted
    ''' from the end of the array stay fixed.
    ''' </summary>
    Private Shared Function Lines(ByVal settings As ConditionalHighlightingSettings) As String()
        Return settings.GetSasCode("WORK", "pupils").Split({Environment.NewLine}, StringSplitOptions.None)
    End Function

    <Theory>
    <InlineData("Pupils", "Albany AMT/B", "12 PT", &HFF336699, "title1 f= 'Albany AMT/B' h= 12 PT c= cx336699 'Pupils';")>
    <InlineData("Pupils", "", "", 0, "title1  'Pupils';")>
    <InlineData("Ann's class", "", "", 0, "title1  'Ann''s class';")>
    Public Sub Title1_WritesOnlyTheOptionsThatAreSet(ByVal title As String, ByVal font As String, ByVal height As String, ByVal color As Integer, ByVal expected As String)
        ' In the first case, all options set give f=, h= and c=, with the colour as cx plus six
        ' hex digits and no alpha byte (&HFF336699 gives cx336699). With no options set, two
        ' spaces come before the text, and a quote in the text is doubled.
        Dim settings As ConditionalHighlightingSettings = Rules("Age")
        settings.TitleText = title
        settings.TitleFont = font
        settings.TitleHeight = height
        settings.TitleColor = color
        Assert.Contains(expected, Lines(settings))
    End Sub

    <Theory>
    <InlineData("Var = Val", "'#byvar(Name) = #byval(Name)';")>
    <InlineData("Var is Val", "'#byvar(Name) is #byval(Name)';")>
    <InlineData("Var : Val", "'#byvar(Name) : #byval(Name)';")>
    <InlineData("Var Val", "'#byvar(Name)  #byval(Name)';")>
    <InlineData("Var for Val", "'#byvar(Name) for #byval(Name)';")>
    <InlineData("Val", "'#byval(Name)';")>
    <InlineData("None", Nothing)>
    Public Sub Title2_NamesTheFirstPageByColumnWithTitle1sFont(ByVal form As String, ByVal expected As String)
        ' Only the first page-by column, Name, goes into the title, although the by line names
        ' both columns. "Var Val" leaves two spaces between its parts, and "None" writes no
        ' title2.
        Dim settings As ConditionalHighlightingSettings = Rules("Age")
        settings.ColumnToPageBy.AddRange({"Name", "Age"})
        settings.PageByTitle = form
        settings.TitleFont = "Times New Roman"
        Dim code As String() = Lines(settings)
        ' No title1 is expected even though TitleFont is set, because TitleText stays unset.
        Assert.DoesNotContain(code, Function(line) line.StartsWith("title1"))
        If expected Is Nothing Then
            Assert.DoesNotContain(code, Function(line) line.StartsWith("title2"))
        Else
            Assert.Contains(code, Function(line) line.StartsWith("title2 f= 'Times New Roman' " & expected))
        End If
        Assert.Contains("by Name Age ;", code)
    End Sub

    <Theory>
    <InlineData("descending", "by descending Age descending Height ;", "by descending Name ;")>
    <InlineData("ascending", "by Age Height ;", "by Name ;")>
    Public Sub SortAndPageBy_FollowTheirOrder(ByVal order As String, ByVal sortBy As String, ByVal pageBy As String)
        Dim settings As ConditionalHighlightingSettings = Rules("Age")
        settings.ColumnToSortBy.AddRange({"Age", "Height"})
        settings.ColumnToPageBy.Add("Name")
        settings.SortByOrder = order
        settings.PageByOrder = order
        Dim code As String() = Lines(settings)
        ' With sort-by columns, the data set is sorted into sorted and the report reads that.
        ' Descending is written before each sort column, while ascending writes the bare names.
        Assert.Contains("proc sort data=WORK.pupils out=sorted;", code)
        Assert.Contains(sortBy, code)
        Assert.Contains("proc report nowd data=sorted;", code)
        ' The page-by statement is expected as the third entry from the end of the split lines.
        Assert.Equal(pageBy, code(code.Length - 3))
    End Sub

    <Fact>
    Public Sub WithoutSortBy_ReportReadsTheDataSetItself()
        ' Rules assigns no sort-by or page-by column, so no by statement of either kind may
        ' appear.
        Dim code As String() = Lines(Rules("Age"))
        Assert.DoesNotContain(code, Function(line) line.StartsWith("proc sort"))
        Assert.Contains("proc report nowd data=WORK.pupils;", code)
        Assert.DoesNotContain(code, Function(line) line.StartsWith("by "))
    End Sub

    <Fact>
    Public Sub Conditions_JoinTheirPartsAndColoursFallBackToEachRulesDefault()
        ' Rule 1 repeats the column before its second operator, giving Age > 12 and Age < 16. Rule
        ' 2 sets no location, so it gets _col_. Rules 1 and 2 set no colours, so each gets its own
        ' background with foreground cx0000ff. Rule 3 writes its set colours in lower-case hex
        ' and, having no operator, writes just if Name.
        Dim settings As ConditionalHighlightingSettings = Rules("Age", "Height", "Name")
        settings.Operator_1 = ">"
        settings.Value_1 = "12"
        settings.Operand_1 = "and"
        settings.Operator2_1 = "<"
        settings.Value2_1 = "16"
        settings.Location_1 = "_row_"
        settings.Operator_2 = "missing"
        settings.BackgroundColor_3 = Color.FromArgb(&H12, &HAB, &HEF).ToArgb()
        settings.ForegroundColor_3 = Color.White.ToArgb()
        Dim code As String() = Lines(settings)
        Assert.Contains("    if Age > 12 and Age < 16 then call define (_row_,'style','style=[background=cxD06959 foreground=cx0000ff]');", code)
        Assert.Contains("    if Height missing then call define (_col_,'style','style=[background=cxF1DC63 foreground=cx0000ff]');", code)
        Assert.Contains("    if Name then call define (_col_,'style','style=[background=cx12abef foreground=cxffffff]');", code)
    End Sub

    ''' <summary>
    ''' Rules on the same column share one compute block; every block is closed by exactly one
    ''' endcomp before the next opens.
    ''' </summary>
    <Theory>
    <InlineData("Age", "Height", "Name", "compute Age|if Age|endcomp|compute Height|if Height|endcomp|compute Name|if Name|endcomp")>
    <InlineData("Age", "Age", "Age", "compute Age|if Age|if Age|if Age|endcomp")>
    <InlineData("Age", "Age", "Height", "compute Age|if Age|if Age|endcomp|compute Height|if Height|endcomp")>
    <InlineData("Age", "Age", "", "compute Age|if Age|if Age|endcomp")>
    <InlineData("Age", "Height", "Height", "compute Age|if Age|endcomp|compute Height|if Height|if Height|endcomp")>
    <InlineData("Age", "", "Height", "compute Age|if Age|endcomp|compute Height|if Height|endcomp")>
    <InlineData("", "", "Height", "compute Height|if Height|endcomp")>
    <InlineData("", "", "", "")>
    Public Sub ComputeBlocks_AreSharedAndClosedOnce(ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal expected As String)
        ' Each line yields the compute header, if or endcomp it starts with after indentation.
        ' Lines with none give an empty token that is dropped, so only the block structure is
        ' compared. For Age, Age, Height, two ifs share one Age block, which closes before the
        ' Height block opens.
        Dim blocks As IEnumerable(Of String) = Lines(Rules(c1, c2, c3)).
            Select(Function(line) Regex.Match(line, "^\s*(compute \w+|if \w+|endcomp)").Groups(1).Value).
            Where(Function(token) token <> "")
        ' An expected empty string means that no line matched at all.
        Assert.Equal(expected, String.Join("|", blocks))
    End Sub

End Class
