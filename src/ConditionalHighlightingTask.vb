''' <summary>
''' The class that the host loads: Connect hands it the host, Show edits its settings in the
''' dialog, SasCode writes the report program for the active data set, and XmlState saves and
''' restores the settings with XmlSerializer.
''' </summary>
Public Class ConditionalHighlightingTask
    Implements ISASTaskAddIn, ISASTask

    Private _consumer As ISASTaskConsumer
    Private _settings As New ConditionalHighlightingSettings

    Public Sub Connect(ByVal consumer As ISASTaskConsumer) Implements ISASTaskAddIn.Connect
        _consumer = consumer
    End Sub

    Public Sub Disconnect() Implements ISASTaskAddIn.Disconnect
        _consumer = Nothing
    End Sub

    ''' <summary>
    ''' Shows the dialog on the settings. Run (OK) answers RunNow and Cancel answers Canceled.
    ''' </summary>
    Public Function Show(ByVal owner As IWin32Window) As ShowResult Implements ISASTask.Show
        Using dlg As New ConditionalHighlightingForm(_settings)
            dlg.Consumer = _consumer
            dlg.TaskModel = _settings
            If dlg.ShowDialog(owner) = DialogResult.OK Then
                Return ShowResult.RunNow
            End If
        End Using
        Return ShowResult.Canceled
    End Function

    Public ReadOnly Property SasCode() As String Implements ISASTask.SasCode
        Get
            Return _settings.GetSasCode(_consumer.ActiveData.Library, _consumer.ActiveData.Member)
        End Get
    End Property

    Public Property XmlState() As String Implements ISASTask.XmlState
        Get
            Dim writer As New StringWriter()
            Dim serializer As New XmlSerializer(GetType(ConditionalHighlightingSettings))
            serializer.Serialize(writer, _settings)
            Return writer.ToString()
        End Get
        Set(ByVal value As String)
            Dim serializer As New XmlSerializer(GetType(ConditionalHighlightingSettings))
            _settings = CType(serializer.Deserialize(New StringReader(value)), ConditionalHighlightingSettings)
        End Set
    End Property

End Class
