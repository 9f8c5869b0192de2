Option Explicit On 
Option Strict On

Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.ChangeCounterArea

''' <summary>
''' [ClassOverview]
''' 　ウィザードリソースクラス
''' </summary>
''' <remarks>
''' [Notes]
''' 　なし
''' </remarks>
''' <history>
''' </history>
Public Class CWizardResource

    ''' <summary>
    ''' Public shared fields, so an assignment anywhere replaces the message for every caller in the
    ''' application domain.
    ''' </summary>
    Public Shared SuccessMessage As String
    Public Shared FailsMessage As String

    Private Shared m_Function_ChangeMode As String
    Private Shared m_Function_ChangeCounter As String


    ''' <summary>
    ''' [Function Overview]
    ''' 　コンストラクタ
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' 　なし
    ''' </remarks>
    ''' <history>
    ''' </history>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' [Function Overview]
    ''' 　機能名(モード切替)
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    Public Shared ReadOnly Property Function_ChangeMode() As String
        Get
            Return m_Function_ChangeMode
        End Get
    End Property

    ''' <summary>
    ''' [Function Overview]
    ''' 　機能名(認証情報変更)
    ''' </summary>
    ''' <remarks>
    ''' [Notes]
    ''' </remarks>
    ''' <history>
    ''' </history>
    Public Shared ReadOnly Property Function_ChangeCounter() As String
        Get
            Return m_Function_ChangeCounter
        End Get
    End Property

    ''' <summary>
    ''' Runs once, before the first use of any shared member. All four strings are fixed from then
    ''' on, so later resource changes are not picked up.
    ''' </summary>
    Shared Sub New()

        ' The instance constructor is empty because every member of this class is shared.
        m_Function_ChangeMode = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_ChangeModeWizard", "", "")
        m_Function_ChangeCounter = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_ChangeCounterAreaWizard", "", "")
        '書込み完了メッセージ
        SuccessMessage = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_WriteComplete", "", "")
        '書込み失敗メッセージ
        FailsMessage = CResource.GetResource("GUI.Main.ChangeCounterArea.Title_Failed", "", "")
    End Sub

End Class
End Namespace
