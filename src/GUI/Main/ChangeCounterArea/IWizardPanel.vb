Namespace GUI.Main.ChangeCounterArea

    ''' <summary>
    ''' Contract for each page of the counter area wizard. It has the same members as the
    ''' authentication-mode contract except DoNext. Pages report through OnNextEvent and
    ''' OnButtonEnableChanged.
    ''' </summary>
    Public Interface IWizardPanel

#Region "Property"
        ''' <summary>
        ''' Wizard Setting
        ''' </summary>
        ''' <remarks>Set & Get WizardSetting</remarks>
        Property WizardSetting() As CWizardSetting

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
        Event OnButtonEnableChanged()
#End Region

    End Interface

End Namespace
