' Stand-in for the client's SAS.Shared.AddIns assembly, which can't be had here: the interfaces
' between a task and its host, with only the members that this project and the host stand-in call.
Namespace SAS.Shared.AddIns

    Public Enum VariableGroup
        Character
        Numeric
    End Enum

    Public Interface ISASTaskDataColumn
        ReadOnly Property Name As String
        ReadOnly Property Label As String
        ReadOnly Property Format As String
        ReadOnly Property Informat As String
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
        ReadOnly Property Library As String
        ReadOnly Property Member As String
    End Interface

    ''' <summary>The host as a task sees it.</summary>
    Public Interface ISASTaskConsumer
        ReadOnly Property ActiveData As ISASTaskData
    End Interface

    Public Enum ShowResult
        RunNow
        Canceled
    End Enum

    ''' <summary>What the host calls on a task it has loaded.</summary>
    Public Interface ISASTaskAddIn
        Sub Connect(ByVal consumer As ISASTaskConsumer)
        Sub Disconnect()
    End Interface

    ''' <summary>
    ''' Show runs the task's dialog; SasCode is the program to run; XmlState is the task's saved
    ''' state, which the host keeps and hands back when the task is opened again.
    ''' </summary>
    Public Interface ISASTask
        Function Show(ByVal owner As IWin32Window) As ShowResult
        ReadOnly Property SasCode As String
        Property XmlState As String
    End Interface

End Namespace
