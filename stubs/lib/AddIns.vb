' Stand-in for SAS's SAS.Shared.AddIns assembly, which can't be had here: the interfaces between a
' task and its host, with only the members that this project and the host stand-in call.
Namespace SAS.Shared.AddIns

    Public Enum VariableGroup
        Character
        Numeric
    End Enum

    Public Interface ISASTaskDataColumn
        ReadOnly Property Name As String
        ReadOnly Property Label As String
        ReadOnly Property Format As String
        ReadOnly Property Length As Integer
        ReadOnly Property Group As VariableGroup
    End Interface

    ''' <summary>
    ''' Reads a data set's columns. ColumnInfoByIndex is zero-based; ColumnInfoByName answers
    ''' Nothing for a name the data lacks, and still answers after Close.
    ''' </summary>
    Public Interface ISASTaskDataAccessor
        Sub Open()
        Sub Close()
        ReadOnly Property ColumnCount As Integer
        Function ColumnInfoByIndex(ByVal index As Integer) As ISASTaskDataColumn
        Function ColumnInfoByName(ByVal name As String) As ISASTaskDataColumn
    End Interface

    Public Interface ISASTaskData
        ReadOnly Property Accessor As ISASTaskDataAccessor
    End Interface

    ''' <summary>The host as a task sees it.</summary>
    Public Interface ISASTaskConsumer
        ReadOnly Property ActiveData As ISASTaskData
    End Interface

End Namespace
