Namespace GUI.Main.ChangeAuthMode

    ''' <summary>
    ''' Contract for each page of the authentication-mode wizard. The host reads the Enable and
    ''' Caption properties for its buttons, and OnButtonEnableChanged tells it that they changed.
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

#Region "Method"
        ''' <summary>
        ''' Only this wizard's page contract asks pages for a DoNext step.
        ''' </summary>
        Function DoNext(ByVal strMessageBoxTitle As String) As Boolean
#End Region

#Region "Event"
        Event OnNextEvent()
        Event OnButtonEnableChanged()
#End Region

    End Interface

End Namespace
