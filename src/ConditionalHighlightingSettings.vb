' Holds the choices for a report with up to three conditional highlighting rules, plus sorting,
' paging and titles, and turns them into a SAS program. The properties are plain accessors over
' the fields; a caller fills them in and then calls GetSasCode with the library and member of the
' input table. GetSasCode writes its output in this order: options nobyline, optional title
' statements, an optional PROC SORT into a work table named sorted, and a PROC REPORT. The PROC
' REPORT's define/compute blocks apply the highlighting rules, and it ends with an optional BY
' statement and run. Empty strings and zero colours mean "not set" throughout, so unset options
' either drop out of the code or fall back to fixed defaults.
Imports Microsoft.VisualBasic
Imports System
Imports SAS.Tasks.Toolkit


Imports System.Collections.Generic
Imports System.Text
Imports System.Windows.Forms
Imports SAS.Tasks.Toolkit.Utils
Imports System.Drawing
Imports System.Xml.Serialization

''' <summary>
''' Serializable opts the type into runtime serialization; every field is a string, an integer or a
''' list of strings, so the whole object can be stored as is.
''' </summary>
<Serializable()> _
Public Class ConditionalHighlightingSettings

#Region "Fields"

    ''' <summary>
    ''' Column names written, space separated and in list order, into the PROC REPORT column
    ''' statement.
    ''' </summary>
    Private _columns_to_list As New List(Of String)
    ''' <summary>
    ''' Names written after define and compute for rule 1, and again before the second operator when
    ''' one is set; items are concatenated with no separator, so a list holding the single name Age
    ''' gives define Age / display;.
    ''' </summary>
    Private _column_1_to_highlight As New List(Of String)
    Private _column_2_to_highlight As New List(Of String)
    Private _column_3_to_highlight As New List(Of String)
    ''' <summary>
    ''' Column tested on the left of each rule's if. It also decides block sharing: a rule whose
    ''' column equals the previous rule's column writes no define/compute of its own, and its if
    ''' statement lands in the block that is still open.
    ''' </summary>
    Private _columntohighlight_1 As String = ""
    Private _columntohighlight_2 As String = ""
    Private _columntohighlight_3 As String = ""

    ''' <summary>
    ''' A non-empty list makes GetSasCode sort the input into the work table sorted before
    ''' reporting.
    ''' </summary>
    Private _column_to_sort_by As New List(Of String)
    ''' <summary>
    ''' Columns for the BY statement inside PROC REPORT. Title2 reads element 0 for its
    ''' #byvar/#byval text, so at least one entry is needed whenever a page-by title is chosen.
    ''' </summary>
    Private _column_to_page_by As New List(Of String)
    ''' <summary>
    ''' Only the exact text descending has an effect: it puts descending before every sort column,
    ''' and any other value leaves ascending order.
    ''' </summary>
    Private _sort_by_order As String = ""
    ''' <summary>
    ''' Same rule as the sort order, applied to the page-by columns.
    ''' </summary>
    Private _page_by_order As String = ""
    Private _title_text As String = ""
    Private _title_font As String = ""
    ''' <summary>
    ''' Written unquoted after h=, so it must already be valid SAS syntax, such as 12pt.
    ''' </summary>
    Private _title_height As String = ""
    ''' <summary>
    ''' Colour as a packed ARGB integer; 0 means no colour, and c= is then left out of both titles.
    ''' </summary>
    Private _title_color As Integer = 0
    ''' <summary>
    ''' Empty or None writes no title2; one of six exact option strings picks the #byvar/#byval
    ''' layout.
    ''' </summary>
    Private _page_by_title as String = ""

    Private _operator_1 As String = ""
    Private _operator_2 As String = ""
    Private _operator_3 As String = ""
    ''' <summary>
    ''' Written as is after the operator, so a character value must carry its own quotes, such as
    ''' 'East'.
    ''' </summary>
    Private _value_1 As String = ""
    Private _value_2 As String = ""
    Private _value_3 As String = ""
    ''' <summary>
    ''' Text written between the first value and the second comparison, normally a logical connector
    ''' such as and.
    ''' </summary>
    Private _operand_1 As String = ""
    Private _operand_2 As String = ""
    Private _operand_3 As String = ""

    ''' <summary>
    ''' Second comparison operator; when it is non-empty, the rule's column list is repeated before
    ''' it, so the second comparison has a left-hand side.
    ''' </summary>
    Private _operator2_1 As String = ""
    Private _operator2_2 As String = ""
    Private _operator2_3 As String = ""
    Private _value2_1 As String = ""
    Private _value2_2 As String = ""
    Private _value2_3 As String = ""
    ''' <summary>
    ''' First argument of call define; empty falls back to _col_, the column being computed.
    ''' </summary>
    Private _location_1 As String = ""
    Private _location_2 As String = ""
    Private _location_3 As String = ""

    ''' <summary>
    ''' A value of 0 selects a fixed default background per rule instead of leaving the colour out;
    ''' foregrounds likewise default to cx0000ff.
    ''' </summary>
    Private _backgroundcolor_1 As Integer = 0
    Private _backgroundcolor_2 As Integer = 0
    Private _backgroundcolor_3 As Integer = 0
    Private _foregroundcolor_1 As Integer = 0
    Private _foregroundcolor_2 As Integer = 0
    Private _foregroundcolor_3 As Integer = 0
#End Region

    ''' <summary>
    ''' Every list starts empty, every string empty and every colour 0, so a fresh object gives a
    ''' report with no title, sort, highlighting or BY, and an empty column statement.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Property ColumnsToList() As List(Of String)
        Get
            Return _columns_to_list
        End Get
        Set(ByVal value As List(Of String))
            _columns_to_list = value
        End Set
    End Property

    Public Property Column1ToHighlight() As List(Of String)
        Get
            Return _column_1_to_highlight
        End Get
        Set(ByVal value As List(Of String))
            _column_1_to_highlight = value
        End Set
    End Property

    Public Property Column2ToHighlight() As List(Of String)
        Get
            Return _column_2_to_highlight
        End Get
        Set(ByVal value As List(Of String))
            _column_2_to_highlight = value
        End Set
    End Property

    Public Property Column3ToHighlight() As List(Of String)
        Get
            Return _column_3_to_highlight
        End Get
        Set(ByVal value As List(Of String))
            _column_3_to_highlight = value
        End Set
    End Property

    Public Property ColumnToSortBy() As List(Of String)
        Get
            Return _column_to_sort_by
        End Get
        Set(ByVal value As List(Of String))
            _column_to_sort_by = value
        End Set
    End Property

    Public Property ColumnToPageBy() As List(Of String)
        Get
            Return _column_to_page_by
        End Get
        Set(ByVal value As List(Of String))
            _column_to_page_by = value
        End Set
    End Property

    Public Property SortByOrder() As String
        Get
            Return _sort_by_order
        End Get
        Set(ByVal value As String)
            _sort_by_order = value
        End Set
    End Property
    
    Public Property PageByOrder() As String
        Get
            Return _page_by_order
        End Get
        Set(ByVal value As String)
            _page_by_order = value
        End Set
    End Property

    Public Property TitleText() As String
        Get
            Return _title_text
        End Get
        Set(ByVal value As String)
            _title_text = value
        End Set
    End Property

    Public Property TitleFont() As String
        Get
            Return _title_font
        End Get
        Set (ByVal value As String)
            _title_font = value
        End Set
    End Property

    Public Property TitleHeight() As String
        Get
            Return _title_height
        End Get
        Set (ByVal value As String)
            _title_height = value
        End Set
    End Property

    Public Property TitleColor() As Integer
        Get
            Return _title_color
        End Get
        Set (ByVal value As Integer)
            _title_color = value
        End Set
    End Property

    Public Property PageByTitle As String
        Get
            Return _page_by_title
        End Get
        Set (ByVal value As String)
            _page_by_title = value
        End Set
    End Property

    ''' <summary>
    ''' An empty value skips rule 1 entirely. GetSasCode reads this property and its field
    ''' interchangeably, which gives the same result only while the accessors stay plain.
    ''' </summary>
    Public Property ColumnToHighlight_1() As String
        Get
            Return _columntohighlight_1
        End Get
        Set(ByVal value As String)
            _columntohighlight_1 = value
        End Set
    End Property

    Public Property ColumnToHighlight_2() As String
        Get
            Return _columntohighlight_2
        End Get
        Set(ByVal value As String)
            _columntohighlight_2 = value
        End Set
    End Property

    Public Property ColumnToHighlight_3() As String
        Get
            Return _columntohighlight_3
        End Get
        Set(ByVal value As String)
            _columntohighlight_3 = value
        End Set
    End Property

    Public Property Operator_1() As String
        Get
            Return _operator_1
        End Get
        Set(ByVal value As String)
            _operator_1 = value
        End Set
    End Property

    Public Property Operator_2 As String
        Get
            Return _operator_2
        End Get
        Set(ByVal value As String)
            _operator_2 = value
        End Set
    End Property

    Public Property Operator_3() As String
        Get
            Return _operator_3
        End Get
        Set(ByVal value As String)
            _operator_3 = value
        End Set
    End Property

    Public Property Value_1() As String
        Get
            Return _value_1
        End Get
        Set(ByVal value As String)
            _value_1 = value
        End Set
    End Property

    Public Property Value_2() As String
        Get
            Return _value_2
        End Get
        Set(ByVal value As String)
            _value_2 = value
        End Set
    End Property

    Public Property Value_3() As String
        Get
            Return _value_3
        End Get
        Set(ByVal value As String)
            _value_3 = value
        End Set
    End Property

    Public Property Operand_1() As String
        Get
            Return _operand_1
        End Get
        Set(ByVal value As String)
            _operand_1 = value
        End Set
    End Property

    Public Property Operand_2() As String
        Get
            Return _operand_2
        End Get
        Set(ByVal value As String)
            _operand_2 = value
        End Set
    End Property

    Public Property Operand_3() As String
        Get
            Return _operand_3
        End Get
        Set(ByVal value As String)
            _operand_3 = value
        End Set
    End Property

    Public Property Operator2_1() As String
        Get
            Return _operator2_1
        End Get
        Set(ByVal value As String)
            _operator2_1 = value
        End Set
    End Property

    Public Property Operator2_2() As String
        Get
            Return _operator2_2
        End Get
        Set(ByVal value As String)
            _operator2_2 = value
        End Set
    End Property

    Public Property Operator2_3() As String
        Get
            Return _operator2_3
        End Get
        Set(ByVal value As String)
            _operator2_3 = value
        End Set
    End Property

    Public Property Value2_1() As String
        Get
            Return _value2_1
        End Get
        Set(ByVal value As String)
            _value2_1 = value
        End Set
    End Property

    Public Property Value2_2() As String
        Get
            Return _value2_2
        End Get
        Set(ByVal value As String)
            _value2_2 = value
        End Set
    End Property

    Public Property Value2_3() As String
        Get
            Return _value2_3
        End Get
        Set(ByVal value As String)
            _value2_3 = value
        End Set
    End Property

    Public Property Location_1() As String
        Get
            Return _location_1
        End Get
        Set(ByVal value As String)
            _location_1 = value
        End Set
    End Property

    Public Property Location_2() As String
        Get
            Return _location_2
        End Get
        Set(ByVal value As String)
            _location_2 = value
        End Set
    End Property

    Public Property Location_3() As String
        Get
            Return _location_3
        End Get
        Set(ByVal value As String)
            _location_3 = value
        End Set
    End Property

    Public Property BackgroundColor_1() As Integer
        Get
            Return _backgroundcolor_1
        End Get
        Set(ByVal value As Integer)
            _backgroundcolor_1 = value
        End Set
    End Property

    Public Property BackgroundColor_2() As Integer
        Get
            Return _backgroundcolor_2
        End Get
        Set(ByVal value As Integer)
            _backgroundcolor_2 = value
        End Set
    End Property

    Public Property BackgroundColor_3() As Integer
        Get
            Return _backgroundcolor_3
        End Get
        Set(ByVal value As Integer)
            _backgroundcolor_3 = value
        End Set
    End Property

    Public Property ForegroundColor_1() As Integer
        Get
            Return _foregroundcolor_1
        End Get
        Set(ByVal value As Integer)
            _foregroundcolor_1 = value
        End Set
    End Property

    Public Property ForegroundColor_2() As Integer
        Get
            Return _foregroundcolor_2
        End Get
        Set(ByVal value As Integer)
            _foregroundcolor_2 = value
        End Set
    End Property

    Public Property ForegroundColor_3() As Integer
        Get
            Return _foregroundcolor_3
        End Get
        Set(ByVal value As Integer)
            _foregroundcolor_3 = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the program text in one pass over a StringBuilder. Libref and Member are joined as
    ''' Libref.Member and inserted unchanged, so they must already be valid SAS names. The object's
    ''' settings are only read, never changed.
    ''' </summary>
    Public Function GetSasCode(ByVal Libref As String, ByVal Member As String) As String
        Dim sasCode As New StringBuilder()
        sasCode.AppendLine()
        ' nobyline stops the usual BY line from printing for each group, so the #byvar/#byval text
        ' in title2 stands in its place.
        sasCode.AppendFormat("options nobyline;" & Environment.NewLine)
        sasCode.AppendLine()

        ' Title1 is written only when there is title text; font, height and colour are added only
        ' when set.
        If _title_text <> "" Then
            sasCode.Append("title1 ")
            ' Each of the three options still tests itself below, so this outer check only skips
            ' tests that would add nothing anyway.
            If _title_font <> "" Or _title_color <> 0 Or _title_height <> "" Then
                If _title_font <> "" Then 
                    ' The font name is wrapped in single quotes so a name with spaces stays one
                    ' value.
                    sasCode.Append("f= '" + _title_font +"'")
                Else
                End If
                If _title_height <> "" Then
                    sasCode.Append(" h= " + _title_height)
                Else
                End If
                If _title_color <> 0 Then
                    ' The stored ARGB integer becomes cxRRGGBB with alpha dropped: &HFF3366CC
                    ' gives R=&H33, G=&H66, B=&HCC, so c= cx3366cc, in lowercase hex from the x2
                    ' format.
                    Dim STitleColor As Color = Color.FromArgb(_title_color)
                    sasCode.Append(" c= " + String.Format("cx{0}{1}{2}", STitleColor.R.ToString("x2"), STitleColor.G.ToString("x2"), STitleColor.B.ToString("x2")))
                Else
                End If
            Else
            End If
            ' Single quotes inside the text are doubled for SAS quoting, so Q1's total becomes
            ' 'Q1''s total'.
            sasCode.Append(" '" + _title_text.Replace("'", "''") +"';")
            sasCode.AppendLine()
        Else
        End If

        ' Title2 reuses the title1 font, height and colour even when title1 is absent, and takes
        ' its text from the first page-by column.
        If ((_page_by_title <> "") And (_page_by_title <> "None")) Then
            sasCode.Append("title2 ")
            If _title_font <> "" Then
                sasCode.Append("f= '" + _title_font + "'")
            End If
            If _title_height <> "" Then
                sasCode.Append(" h= " + _title_height)
            Else
            End If
            If _title_color <> 0 Then
                Dim STitleColor As Color = Color.FromArgb(_title_color)
                sasCode.Append(" c= " + String.Format("cx{0}{1}{2}", STitleColor.R.ToString("x2"), STitleColor.G.ToString("x2"), STitleColor.B.ToString("x2")))
            Else
            End If
            ' At most one of these six tests matches. With ColumnToPageBy(0) = Region, Var = Val
            ' writes '#byvar(Region) = #byval(Region)';, which SAS fills in per BY group with the
            ' variable name and its current value.
            If _page_by_title = "Var = Val" Then
                    sasCode.Append(" '#byvar(" + ColumnToPageBy(0) + ") = #byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
            If _page_by_title = "Var is Val" Then
                sasCode.Append(" '#byvar(" + ColumnToPageBy(0) + ") is #byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
            If _page_by_title = "Var : Val" Then
                sasCode.Append(" '#byvar(" + ColumnToPageBy(0) + ") : #byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
            If _page_by_title = "Var Val" Then
                ' This layout puts two spaces between the name and the value.
                sasCode.Append(" '#byvar(" + ColumnToPageBy(0) + ")  #byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
            If _page_by_title = "Var for Val" Then
                sasCode.Append(" '#byvar(" + ColumnToPageBy(0) + ") for #byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
            ' Shows only the value, with no variable name.
            If _page_by_title = "Val" Then
                sasCode.Append(" '#byval(" + ColumnToPageBy(0) + ")';")
            Else
            End If
        Else
        End If

        ' With sort columns, the input is first sorted into the work table sorted and PROC REPORT
        ' reads that table. Without them, the report reads Libref.Member directly in stored order.
        If ColumnToSortBy.Count > 0 Then
            sasCode.AppendLine()
            sasCode.AppendFormat("{0}", Environment.NewLine)
            ' Proc sort part
            sasCode.AppendFormat("proc sort data={0}.{1} out=sorted;", Libref, Member)
            sasCode.AppendFormat(Environment.NewLine & "by ")
            For Each var As String In ColumnToSortBy
                ' The order applies to all sort columns at once: columns A and B with order
                ' descending give by descending A descending B ;.
                If _sort_by_order = "descending" Then
                    sasCode.AppendFormat("descending " & var & " ")
                Else
                    sasCode.AppendFormat(var & " ")
                End If
            Next var

            sasCode.AppendFormat(";" & Environment.NewLine)
            sasCode.AppendFormat("run;" & Environment.NewLine)
            sasCode.AppendFormat("{0}", Environment.NewLine)
            ' Proc report part
            sasCode.AppendFormat("proc report nowd data=sorted;" & Environment.NewLine)

        Else
            sasCode.AppendFormat("proc report nowd data={0}.{1};{2}", Libref, Member, Environment.NewLine)
        End If

        ' Each column is followed by a space, so an empty list yields a column statement with
        ' nothing in it.
        sasCode.AppendFormat("  column ")
        For Each var As String In ColumnsToList
            sasCode.AppendFormat(var & " ")
        Next var

        sasCode.AppendFormat(";" & Environment.NewLine)

        ' Rule 1, when set, always opens a define/compute pair, because no earlier rule can share
        ' its block.
        If ColumnToHighlight_1 <> "" Then
            sasCode.AppendFormat("  define ")
            For Each var As String In Column1ToHighlight
                sasCode.AppendFormat(var)
            Next var
            ' Defining the rule column as display lets the compute block refer to it by plain name
            ' rather than as a statistic.
            sasCode.AppendFormat(" / display;" & Environment.NewLine)

            sasCode.AppendFormat("  compute ")
            For Each var As String In Column1ToHighlight
                    sasCode.AppendFormat(var)
            Next var
            sasCode.AppendFormat(";" & Environment.NewLine)
            
            ' Example: column Age, operator >, value 20, operand and, second operator <, second
            ' value 30, list {Age}, no location and zero colours give if Age > 20 and Age < 30
            ' then call define (_col_,'style','style=[background=cxD06959 foreground=cx0000ff]');.
            sasCode.AppendFormat("    if " & _columntohighlight_1)
            If _operator_1 <> "" Then
                sasCode.AppendFormat(" " & _operator_1)
            Else
            End If
            If _value_1 <> "" Then
                sasCode.Append(" " & _value_1)
            Else
            End If
            If _operand_1 <> "" Then
                sasCode.AppendFormat(" " + _operand_1)
            Else
            End If
            If _operator2_1 <> "" Then
                For Each var As String In Column1ToHighlight
                    sasCode.AppendFormat(" " & var)
                Next var
                sasCode.AppendFormat(" " & _operator2_1)
            Else
            End If
            If _value2_1 <> "" Then
                sasCode.Append(" " & _value2_1)
            Else
            End If
            ' The two location tests below are complementary, so exactly one of the location or
            ' _col_ is written.
            sasCode.AppendFormat(" then call define (")
            If _location_1 <> "" Then
                sasCode.AppendFormat(_location_1)
            Else
            End If
            If _location_1 = "" Then
                sasCode.AppendFormat("_col_")
            Else
            End If

            ' Exactly one of the two background branches runs. The style text stays open until the
            ' closing ]'); below, so background and foreground share one style=[...] list.
            If _backgroundcolor_1 = 0 Then
                sasCode.Append(",'style','style=[background=cxD06959") 
            Else
            End If
            If _backgroundcolor_1 <> 0 Then
                Dim bgcolor_1 As Color = Color.FromArgb(_backgroundcolor_1)
                sasCode.Append(",'style','style=[background=" & String.Format("cx{0}{1}{2}", bgcolor_1.R.ToString("x2"), bgcolor_1.G.ToString("x2"), bgcolor_1.B.ToString("x2")))
            Else
            End If
            
            If _foregroundcolor_1 = 0 Then
                sasCode.Append(" foreground=cx0000ff")
            Else
            End If
            If _foregroundcolor_1 <> 0 Then
                Dim fgcolor_1 As Color = Color.FromArgb(_foregroundcolor_1)
                sasCode.Append(" foreground=" & String.Format("cx{0}{1}{2}", fgcolor_1.R.ToString("x2"), fgcolor_1.G.ToString("x2"), fgcolor_1.B.ToString("x2")))
            Else
            End If
            sasCode.Append("]');" & Environment.NewLine)
            ' Rule 1 closes its block only if rule 2 tests a different column; an empty rule 2
            ' counts as different, so the block closes here. Otherwise rule 2 adds its if to this
            ' block, and a later step closes it.
            if _columntohighlight_1 <> _columntohighlight_2 Then
                sasCode.AppendFormat("  endcomp;" & Environment.NewLine)
            Else
            End If
        Else
        End If

        ' Rule 2 mirrors rule 1 with its own fields and default background. It writes define and
        ' compute only when its column differs from rule 1's; otherwise its if joins rule 1's open
        ' block.
        If ColumnToHighlight_2 <> "" Then
            If ColumnToHighlight_2 <> ColumnToHighlight_1 Then
                sasCode.AppendFormat("  define ")
                For Each var As String In Column2ToHighlight
                    sasCode.AppendFormat(var)
                Next var 
                sasCode.AppendFormat(" / display;" & Environment.NewLine)

                sasCode.AppendFormat("  compute ")
                For Each var As String In Column2ToHighlight
                        sasCode.AppendFormat(var)
                Next var
                sasCode.AppendFormat(";" & Environment.NewLine)
            Else
            End If
            sasCode.AppendFormat("    if " & _columntohighlight_2)
            If _operator_2 <> "" Then
                sasCode.AppendFormat(" " & _operator_2)
            Else
            End If
            If _value_2 <> "" Then
                sasCode.Append(" " & _value_2)
            Else
            End If
            If _operand_2 <> "" Then
                sasCode.AppendFormat(" " + _operand_2)
            Else
            End If
            If _operator2_2 <> "" Then
                For Each var As String In Column2ToHighlight
                    sasCode.AppendFormat(" " & var)
                Next var
                sasCode.AppendFormat(" " & _operator2_2)
            Else
            End If
            If _value2_2 <> "" Then
                sasCode.Append(" " & _value2_2)
            Else
            End If
            sasCode.AppendFormat(" then call define (")
            If _location_2 <> "" Then
                sasCode.AppendFormat(_location_2)
            Else
            End If
            If _location_2 = "" Then
                sasCode.AppendFormat("_col_")
            Else
            End If
            If _backgroundcolor_2 = 0 Then
                sasCode.Append(",'style','style=[background=cxF1DC63") 
            Else
            End If
            If _backgroundcolor_2 <> 0 Then
                Dim bgcolor_2 As Color = Color.FromArgb(_backgroundcolor_2)
                sasCode.Append(",'style','style=[background=" & String.Format("cx{0}{1}{2}", bgcolor_2.R.ToString("x2"), bgcolor_2.G.ToString("x2"), bgcolor_2.B.ToString("x2")))
            Else
            End If
            If _foregroundcolor_2 = 0 Then
                sasCode.Append(" foreground=cx0000ff")
            Else
            End If
            If _foregroundcolor_2 <> 0 Then
                Dim fgcolor_2 As Color = Color.FromArgb(_foregroundcolor_2)
                sasCode.Append(" foreground=" & String.Format("cx{0}{1}{2}", fgcolor_2.R.ToString("x2"), fgcolor_2.G.ToString("x2"), fgcolor_2.B.ToString("x2")))
            Else
            End If
            sasCode.Append("]');" & Environment.NewLine)
            ' Closes rule 2's own block unless rule 3 tests the same column and will add its if to
            ' it.
            If ColumnToHighlight_2 <> ColumnToHighlight_1 And ColumnToHighlight_2 <> ColumnToHighlight_3 Then
                sasCode.AppendFormat("  endcomp;" & Environment.NewLine)
            Else
            End If
            ' When rule 2 joined rule 1's block and rule 3 starts a new one, the shared block must
            ' close before rule 3's define. Columns A, A, C close here, whereas A, A, A and A, A,
            ' empty leave the close for the final step.
            If ColumnToHighlight_2 = ColumnToHighlight_1 and ColumnToHighlight_2 <> ColumnToHighlight_3 and ColumnToHighlight_3 <> "" Then
                sasCode.AppendFormat("  endcomp;" & Environment.NewLine)
            Else
            End If
        Else
        End If

        ' Rule 3 opens its own block only when its column differs from rule 2's; with columns A,
        ' B, B its if joins rule 2's block.
        If ColumnToHighlight_3 <> "" Then
            If ColumnToHighlight_3 <> ColumnToHighlight_2 Then
                sasCode.AppendFormat("  define ")
                For Each var As String In Column3ToHighlight
                    sasCode.AppendFormat(var)
                Next var
                sasCode.AppendFormat(" / display;" & Environment.NewLine)

                sasCode.AppendFormat("  compute ")
                For Each var As String In Column3ToHighlight
                        sasCode.AppendFormat(var)
                Next var
                sasCode.AppendFormat(";" & Environment.NewLine)
            Else
            End If
            sasCode.AppendFormat("    if " & _columntohighlight_3)
            If _operator_3 <> "" Then
                sasCode.AppendFormat(" " & _operator_3)
            Else
            End If
            If _value_3 <> "" Then
                sasCode.Append(" " & _value_3)
            Else
            End If
            If _operand_3 <> "" Then
                sasCode.AppendFormat(" " + _operand_3)
            Else
            End If
            If _operator2_3 <> "" Then
                For Each var As String In Column3ToHighlight
                   sasCode.AppendFormat(" " & var)
                Next var
                sasCode.AppendFormat(" " & _operator2_3)
            Else
            End If
            If _value2_3 <> "" Then
                sasCode.Append(" " & _value2_3) 
            Else
            End If
            sasCode.AppendFormat(" then call define (")
            If _location_3 <> "" Then
                sasCode.AppendFormat(_location_3)
            Else
            End If
            If _location_3 = "" Then
                sasCode.AppendFormat("_col_")
            Else
            End If
            If _backgroundcolor_3 = 0 Then
                sasCode.Append(",'style','style=[background=cx84AF5B") 
            Else
            End If
            If _backgroundcolor_3 <> 0 Then
                Dim bgcolor_3 As Color = Color.FromArgb(_backgroundcolor_3)
                sasCode.Append(",'style','style=[background=" & String.Format("cx{0}{1}{2}", bgcolor_3.R.ToString("x2"), bgcolor_3.G.ToString("x2"), bgcolor_3.B.ToString("x2")))
            Else
            End If
            If _foregroundcolor_3 = 0 Then
                sasCode.Append(" foreground=cx0000ff")
            Else
            End If
            If _foregroundcolor_3 <> 0 Then
                Dim fgcolor_3 As Color = Color.FromArgb(_foregroundcolor_3)
                sasCode.Append(" foreground=" & String.Format("cx{0}{1}{2}", fgcolor_3.R.ToString("x2"), fgcolor_3.G.ToString("x2"), fgcolor_3.B.ToString("x2")))
            Else
            End If
            sasCode.Append("]');" & Environment.NewLine)
            ' Skipped when rules 1 and 2 share a column (A, A, C, or both empty with only rule 3
            ' set). In that case the final step closes rule 3's block, so each opened block still
            ' gets one endcomp.
            If ColumnToHighlight_3 <> ColumnToHighlight_2 And ColumnToHighlight_1 <> ColumnToHighlight_2 Then
                sasCode.AppendFormat("  endcomp;" & Environment.NewLine)
            Else
            End If
        Else
        End If

        ' Closes whichever block was left open because consecutive rules share a column. Cases: 1
        ' = 2 = 3, 1 = 2 with 3 empty, 1 = 2 with 3 different (also when 1 and 2 are both empty),
        ' and 2 = 3. With no rule at all, no block is open.
        If (ColumnToHighlight_1 = ColumnToHighlight_2 And (ColumnToHighlight_1 <> "" Or ColumnToHighlight_3 <> "")) or (ColumnToHighlight_2 = ColumnToHighlight_3 And ColumnToHighlight_2 <> "" And ColumnToHighlight_3 <> "") Then 
            sasCode.AppendFormat("  endcomp;" & Environment.NewLine)
        Else
        End If

        ' The BY statement sits inside PROC REPORT after the compute blocks, so each page-by group
        ' gets its own report and its own title2 values.
        If ColumnToPageBy.Count > 0 Then
            sasCode.AppendFormat("by ")
            For Each var As String In ColumnToPageBy
                If _page_by_order = "descending" Then
                    sasCode.AppendFormat("descending " & var & " ")
                Else
                    sasCode.AppendFormat(var & " ")
                End If
            Next var

            sasCode.AppendFormat(";" & Environment.NewLine)
        End If

        ' A single run ends PROC REPORT. The returned text starts with a blank line from the first
        ' AppendLine.
        sasCode.AppendFormat("run;" & Environment.NewLine)

        Return sasCode.ToString()
    End Function
End Class
