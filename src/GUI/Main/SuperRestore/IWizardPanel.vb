Namespace GUI.Main.SuperRestore
    ''' <summary>
    ''' Contract for each page of the full-restore wizard. Pages share a CSuperRestoreSetting rather
    ''' than a CWizardSetting. There is no OnButtonEnableChanged event.
    ''' </summary>
    Public Interface IWizardPanel

#Region "Property"
        ''' <summary>
        ''' SuperRestoreSetting
        ''' </summary>
        Property SuperRestoreSetting() As CSuperRestoreSetting

        ''' <summary>
        ''' Enable Button Next
        ''' </summary>
        ReadOnly Property EnableNext() As Boolean

        ''' <summary>
        ''' Enable Button Back
        ''' </summary>
        ReadOnly Property EnableBack() As Boolean

        ''' <summary>
        ''' Enable Button Cancel
        ''' </summary>
        ReadOnly Property EnableCancel() As Boolean

        ''' <summary>
        ''' Caption Button Next
        ''' </summary>
        ReadOnly Property CaptionNext() As String

        ''' <summary>
        ''' Caption Button Cancel
        ''' </summary>
        ReadOnly Property CaptionCancel() As String
#End Region

#Region "Event"
        Event OnNextEvent()
#End Region

    End Interface
End Namespace
