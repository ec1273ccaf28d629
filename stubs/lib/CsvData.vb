' Part of the host stand-in (not the client's code): a data set read from a CSV file, served to a
' task through the SAS.Shared.AddIns stand-in interfaces, and the consumer that hands it to the task.

''' <summary>The host as the task sees it: it only names the active data.</summary>
Public Class TaskConsumer
    Implements ISASTaskConsumer

    Private ReadOnly _data As ISASTaskData

    Public Sub New(ByVal data As ISASTaskData)
        _data = data
    End Sub

    Public ReadOnly Property ActiveData As ISASTaskData Implements ISASTaskConsumer.ActiveData
        Get
            Return _data
        End Get
    End Property
End Class

''' <summary>
''' A CSV file as a data set: the header row names the columns; a column is Numeric when every
''' value that is not empty (a missing value) parses as a number, else Character; its Length is
''' that of its longest value. Open reads the whole file, so Close has nothing to release and the
''' columns stay known.
''' </summary>
Public Class CsvTaskData
    Implements ISASTaskData, ISASTaskDataAccessor

    Private ReadOnly _path As String
    Private ReadOnly _library As String
    Private ReadOnly _columns As New List(Of CsvColumn)

    ''' <summary>The data set library.member, where member is the file's name.</summary>
    Public Sub New(ByVal path As String, ByVal library As String)
        _path = path
        _library = library
    End Sub

    Public ReadOnly Property Library As String Implements ISASTaskData.Library
        Get
            Return _library
        End Get
    End Property

    Public ReadOnly Property Member As String Implements ISASTaskData.Member
        Get
            Return IO.Path.GetFileNameWithoutExtension(_path)
        End Get
    End Property

    Public ReadOnly Property Accessor As ISASTaskDataAccessor Implements ISASTaskData.Accessor
        Get
            Return Me
        End Get
    End Property

    Public Sub Open() Implements ISASTaskDataAccessor.Open
        _columns.Clear()
        Using parser As New TextFieldParser(_path)
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            For Each name As String In parser.ReadFields()
                _columns.Add(New CsvColumn(name.Trim()))
            Next
            While Not parser.EndOfData
                Dim fields As String() = parser.ReadFields()
                For i As Integer = 0 To Math.Min(fields.Length, _columns.Count) - 1
                    _columns(i).AddValue(fields(i))
                Next
            End While
        End Using
    End Sub

    Public Sub Close() Implements ISASTaskDataAccessor.Close
    End Sub

    Public ReadOnly Property ColumnCount As Integer Implements ISASTaskDataAccessor.ColumnCount
        Get
            Return _columns.Count
        End Get
    End Property

    Public Function ColumnInfoByIndex(ByVal index As Integer) As ISASTaskDataColumn Implements ISASTaskDataAccessor.ColumnInfoByIndex
        Return _columns(index)
    End Function

    Public Function ColumnInfoByName(ByVal name As String) As ISASTaskDataColumn Implements ISASTaskDataAccessor.ColumnInfoByName
        Return _columns.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

Public Class CsvColumn
    Implements ISASTaskDataColumn

    Private ReadOnly _name As String
    Private _length As Integer
    Private _group As VariableGroup = VariableGroup.Numeric

    Public Sub New(ByVal name As String)
        _name = name
    End Sub

    Friend Sub AddValue(ByVal value As String)
        Dim number As Double
        _length = Math.Max(_length, value.Length)
        If value.Trim() <> "" AndAlso Not Double.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
            _group = VariableGroup.Character
        End If
    End Sub

    Public ReadOnly Property Name As String Implements ISASTaskDataColumn.Name
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property Label As String Implements ISASTaskDataColumn.Label
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Format As String Implements ISASTaskDataColumn.Format
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Informat As String Implements ISASTaskDataColumn.Informat
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property Length As Integer Implements ISASTaskDataColumn.Length
        Get
            Return _length
        End Get
    End Property

    Public ReadOnly Property Group As VariableGroup Implements ISASTaskDataColumn.Group
        Get
            Return _group
        End Get
    End Property
End Class
