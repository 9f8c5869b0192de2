Namespace GUI.Setting.Address.UserControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCtlDetailAutoExpo
    Inherits System.Windows.Forms.UserControl

    'UserControl は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblDetail As System.Windows.Forms.TextBox
    Friend WithEvents pctInformation As System.Windows.Forms.PictureBox
    Friend WithEvents cmbMono As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBack As System.Windows.Forms.ComboBox
    Friend WithEvents lblBack_Acs As System.Windows.Forms.Label
    Friend WithEvents chkData_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents lblMono_Acs As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(UCtlDetailAutoExpo))
        Me.lblBack_Acs = New System.Windows.Forms.Label
        Me.chkData_Acs = New System.Windows.Forms.CheckBox
        Me.lblDetail = New System.Windows.Forms.TextBox
        Me.pctInformation = New System.Windows.Forms.PictureBox
        Me.lblMono_Acs = New System.Windows.Forms.Label
        Me.cmbMono = New System.Windows.Forms.ComboBox
        Me.cmbBack = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lblBack_Acs
        '
        Me.lblBack_Acs.Location = New System.Drawing.Point(40, 60)
        Me.lblBack_Acs.Name = "lblBack_Acs"
        Me.lblBack_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblBack_Acs.TabIndex = 3
        Me.lblBack_Acs.Text = "Label1"
        Me.lblBack_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkData_Acs
        '
        Me.chkData_Acs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkData_Acs.Location = New System.Drawing.Point(16, 12)
        Me.chkData_Acs.Name = "chkData_Acs"
        Me.chkData_Acs.Size = New System.Drawing.Size(544, 20)
        Me.chkData_Acs.TabIndex = 0
        Me.chkData_Acs.Text = "CheckBox1"
        '
        'lblDetail
        '
        Me.lblDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDetail.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblDetail.Location = New System.Drawing.Point(40, 92)
        Me.lblDetail.Multiline = True
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.ReadOnly = True
        Me.lblDetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblDetail.Size = New System.Drawing.Size(520, 92)
        Me.lblDetail.TabIndex = 5
        Me.lblDetail.Text = ""
        '
        'pctInformation
        '
        Me.pctInformation.Image = CType(resources.GetObject("pctInformation.Image"), System.Drawing.Image)
        Me.pctInformation.Location = New System.Drawing.Point(16, 92)
        Me.pctInformation.Name = "pctInformation"
        Me.pctInformation.Size = New System.Drawing.Size(16, 16)
        Me.pctInformation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pctInformation.TabIndex = 92
        Me.pctInformation.TabStop = False
        '
        'lblMono_Acs
        '
        Me.lblMono_Acs.Location = New System.Drawing.Point(40, 36)
        Me.lblMono_Acs.Name = "lblMono_Acs"
        Me.lblMono_Acs.Size = New System.Drawing.Size(148, 20)
        Me.lblMono_Acs.TabIndex = 1
        Me.lblMono_Acs.Text = "Label1"
        Me.lblMono_Acs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMono
        '
        Me.cmbMono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMono.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMono.Location = New System.Drawing.Point(192, 36)
        Me.cmbMono.Name = "cmbMono"
        Me.cmbMono.Size = New System.Drawing.Size(368, 20)
        Me.cmbMono.TabIndex = 2
        '
        'cmbBack
        '
        Me.cmbBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBack.Location = New System.Drawing.Point(192, 60)
        Me.cmbBack.Name = "cmbBack"
        Me.cmbBack.Size = New System.Drawing.Size(368, 20)
        Me.cmbBack.TabIndex = 4
        '
        'UCtlDetailAutoExpo
        '
        Me.Controls.Add(Me.cmbBack)
        Me.Controls.Add(Me.cmbMono)
        Me.Controls.Add(Me.lblBack_Acs)
        Me.Controls.Add(Me.chkData_Acs)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.pctInformation)
        Me.Controls.Add(Me.lblMono_Acs)
        Me.Name = "UCtlDetailAutoExpo"
        Me.Size = New System.Drawing.Size(576, 190)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
