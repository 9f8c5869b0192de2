' Wraps a numeric entry control and a supplement label in one user control. The properties pass
' text and alignment straight through to these two inner controls, and InitControl hands a define
' item on to the numeric control's own setup.
Option Explicit On
Option Strict On

Namespace GUI.UserComponent
Public Class PsaInputNumeric

    Public Property SupplementText() As String
        Get
            Return lblSupplement.Text
        End Get
        Set(ByVal value As String)
            lblSupplement.Text = value
        End Set
    End Property

    Public Property TextAlign() As Windows.Forms.HorizontalAlignment
        Get
            Return numData1.TextAlign
        End Get
        Set(ByVal value As Windows.Forms.HorizontalAlignment)
            numData1.TextAlign = value
        End Set
    End Property

    Public Property LabelControl() As Windows.Forms.Label
        Get
            Return lblSupplement
        End Get
        Set(ByVal value As Windows.Forms.Label)
            ' Only the field reference is replaced. SupplementText then reads and writes the new
            ' label, while the old label stays where it was.
            lblSupplement = value
        End Set
    End Property

    Public ReadOnly Property NumericControl() As Windows.Forms.NumericUpDown
        Get
            Return numData1
        End Get
    End Property

    Public Sub InitControl(ByVal objDefineItem As Define.Objects.Defines.Parameter.CDefineItem)
        ' Nothing is passed as the second argument, so no tooltip is supplied from this wrapper.
        Call numData1.InitControl(objDefineItem, Nothing)
    End Sub

End Class
End Namespace
