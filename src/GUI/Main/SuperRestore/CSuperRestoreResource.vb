' Supplies two wizard title strings, one for mode change and one for counter-area selection, each
' read once from the resource table and exposed through read-only shared properties.
Option Strict On
Option Explicit On 
Imports System
Imports DRADEVIO.bt.psa.v2.Plugin.GsLpPh20Plugin.Library

Namespace GUI.Main.SuperRestore
    Public Class CSuperRestoreResource


        ''' <summary>点滅機能名(モード変更)</summary>
        Private Shared m_Function_ChangeMode As String = CResource.GetResource("GUI.Main.SuperRestore.Title_ChangeModeWizard", "", "")
        ''' <summary>点滅機能名(カウンタエリア指定)</summary>
        Private Shared m_Function_ChangeCounter As String = CResource.GetResource("GUI.Main.SuperRestore.Title_ChangeCounterAreaWizard", "", "")

        ''' <summary>点滅機能名(モード変更)</summary>
        Public Shared ReadOnly Property Function_ChangeMode() As String
            Get
                Return m_Function_ChangeMode
            End Get
        End Property
        ''' <summary>点滅機能名(カウンタエリア指定)</summary>
        Public Shared ReadOnly Property Function_ChangeCounter() As String
            Get
                Return m_Function_ChangeCounter
            End Get
        End Property

    End Class

End Namespace
