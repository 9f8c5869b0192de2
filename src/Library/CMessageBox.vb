Option Strict Off
Option Explicit On


Namespace Library
    ''' <summary>
    ''' Class Name  :  CMessageBox
    ''' Quyen Han lam gi duoc voi class nay.
    '''  - Cho phép hiển thị thông báo ở 4 loại: Lỗi, Hỏi chọn YesNo ,Thông tin, Cảnh báo <br/>
    ''' Han cuoi cung duoc phep thuc hien- viec gi: do Actor quyet dinh<para/>
    ''' </summary>
    Public Class CMessageBox
        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' myMessageBoxTitle được dùng để hiển thị tên tiêu để của messagebox
        ''' </summary>
        Private myMessageBoxTitle As String

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Constructor, tạo đối tượng CMessageBox với tên tiêu để sẽ hiện thị trên MessageBox <para/>
        ''' </summary>
        ''' <param name="_MessageBoxTitle">Tên tiêu đề sẽ hiển thị trên MessageBox</param>
        Public Sub New(ByVal _MessageBoxTitle As String)
            myMessageBoxTitle = _MessageBoxTitle
        End Sub

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn có thể chọn Yes hoặc No, với icon dạng question<br/>
        ''' </summary>
        ''' <param name="oParentForm">Form mà MessageBox có thể xuất hiện ở giữa so với form này</param>
        ''' <param name="sMessage">Thông báo hiển thị</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Private Function DispYesNoMsg(ByVal oParentForm As System.Windows.Forms.Form, ByVal sMessage As String) As System.Windows.Forms.DialogResult
            ' With no parent, the overload without an owner is used. Otherwise the box is owned by
            ' oParentForm.
            If oParentForm Is Nothing Then
                Return System.Windows.Forms.MessageBox.Show(sMessage, myMessageBoxTitle, Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
            Else
                Return System.Windows.Forms.MessageBox.Show(oParentForm, sMessage, myMessageBoxTitle, Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
            End If
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn chỉ có thể nhấn OK, với icon dạng information<br/>
        ''' </summary>
        ''' <param name="oParentForm">Form mà MessageBox có thể xuất hiện ở giữa so với form này</param>
        ''' <param name="sMessage">Thông báo hiển thị</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Private Function DispInfomationMsg(ByVal oParentForm As System.Windows.Forms.Form, ByVal sMessage As String) As System.Windows.Forms.DialogResult
            ' The owner rule is the same as in DispYesNoMsg: Nothing falls back to the overload
            ' without an owner.
            If oParentForm Is Nothing Then
                Return System.Windows.Forms.MessageBox.Show(sMessage, myMessageBoxTitle, System.Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Else
                Return System.Windows.Forms.MessageBox.Show(oParentForm, sMessage, myMessageBoxTitle, System.Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn chỉ có thể nhấn OK, với icon dạng warning<br/>
        ''' </summary>
        ''' <param name="sMessage">Thông báo hiển thị</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Private Function DispWarningMsg(ByVal sMessage As String) As System.Windows.Forms.DialogResult
            ' This has no owner parameter, so warnings are never tied to a form. ShowErrorMsg,
            ' ShowErrorMsgJapanese and ShowErrorMsgBackDetail all end here, so their boxes carry
            ' the Warning icon.
            Return System.Windows.Forms.MessageBox.Show(sMessage, myMessageBoxTitle, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn chỉ có thể nhấn OK, với icon dạng error
        ''' </summary>
        ''' <param name="sMessage">Thông báo hiển thị</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Private Function DispErrorMsg(ByVal sMessage As String) As System.Windows.Forms.DialogResult
            ' Only ShowSystemErrorMsg reaches this box, which makes it the one path in the class
            ' that shows the Error icon.
            Return System.Windows.Forms.MessageBox.Show(sMessage, myMessageBoxTitle, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox thông báo Erro, không phụ thuộc Form cha
        ''' </summary>
        ''' <param name="sMessage">Thông báo hiển thị</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>thay thế ShowErrorMsgNonParent đã được thực hiện ở lớp CMessageBox của DeviceConfiguration </remarks>
        Public Function ShowSystemErrorMsg(ByVal sMessage As String) As System.Windows.Forms.DialogResult
            ' The text is shown as given, with no resource lookup.
            Return DispErrorMsg(sMessage)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox thông báo xác nhận xóa dữ liệu, không phụ thuộc Form cha
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>thay thế ShowConfirmDeleteMsgNonParent đã được thực hiện ở lớp CMessageBox của DeviceConfiguration </remarks>
        Public Function ShowDeleteConfirmMsg(ByVal sResource As String) As System.Windows.Forms.DialogResult
            ' This uses the Yes/No question box, so the result is Yes or No.
            ' ShowUpdateConfirmMsg does the same.
            Return DispYesNoMsg(Nothing, CResource.GetResource(sResource))
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox thông báo xác nhận cập nhật (đăng ký, xóa, các thao tác thay đổi dữ liệu), không phụ thuộc Form cha
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>thay thế ShowConfirmUpdateMsgNonParent đã được thực hiện ở lớp CMessageBox của DeviceConfiguration </remarks>
        Public Function ShowUpdateConfirmMsg(ByVal sResource As String) As System.Windows.Forms.DialogResult
            ' The body is identical to ShowDeleteConfirmMsg.
            Return DispYesNoMsg(Nothing, CResource.GetResource(sResource))
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn với nội dung thông báo người dùng cần xác nhận (không phụ thuộc Form cha)<br/>
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="iButton">Nút bấm cần hiển thị.</param>
        ''' <param name="sDetail" type="System.String">Nội dung giải thích cho mã Resource.</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Public Function ShowConfirmMsg(ByVal sResource As String, ByVal iButton As System.Windows.Forms.MessageBoxButtons, Optional ByVal sDetail As String = "") As System.Windows.Forms.DialogResult
            ' sDetail goes in front of the resource text with no separator. For example, sDetail
            ' "Printer A: " and text "Save?" give "Printer A: Save?". OK gets the Information icon
            ' and YesNo gets Question. Any other button set is shown directly with the Information
            ' icon.
            Select Case iButton
                Case Windows.Forms.MessageBoxButtons.OK
                    Return DispInfomationMsg(Nothing, sDetail & CResource.GetResource(sResource))
                Case Windows.Forms.MessageBoxButtons.YesNo
                    Return DispYesNoMsg(Nothing, sDetail & CResource.GetResource(sResource))
                Case Else
                    Return System.Windows.Forms.MessageBox.Show(sDetail & CResource.GetResource(sResource), myMessageBoxTitle, iButton, Windows.Forms.MessageBoxIcon.Information)
            End Select
        End Function
        ''' <summary>
        ''' The button handling matches ShowConfirmMsg, but sMessage is shown as given rather than
        ''' looked up as a resource key. sDetail is still put in front.
        ''' </summary>
        Public Function ShowConfirmMsgJapanese(ByVal sMessage As String, ByVal iButton As System.Windows.Forms.MessageBoxButtons, Optional ByVal sDetail As String = "") As System.Windows.Forms.DialogResult
            Select Case iButton
                Case Windows.Forms.MessageBoxButtons.OK
                    Return DispInfomationMsg(Nothing, sDetail & sMessage)
                Case Windows.Forms.MessageBoxButtons.YesNo
                    Return DispYesNoMsg(Nothing, sDetail & sMessage)
                Case Else
                    Return System.Windows.Forms.MessageBox.Show(sDetail & sMessage, myMessageBoxTitle, iButton, Windows.Forms.MessageBoxIcon.Information)
            End Select
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn với nội dung thông báo người dùng cần xác nhận (có phụ thuộc vào form cha)<br/>
        ''' </summary>
        ''' <param name="ParentForm">Form mà MessageBox có thể xuất hiện ở giữa so với form này</param>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="iButton">Nút bấm cần hiển thị.</param>
        ''' <param name="sDetail" type="System.String">Nội dung giải thích cho mã Resource.</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>
        ''' thêm để thay thế hàm ShowConfirmMsg(sResource As String, iButton As MessageBoxButtons)
        ''' được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </remarks>
        Public Function ShowConfirmMsg(ByVal ParentForm As Form, ByVal sResource As String, ByVal iButton As System.Windows.Forms.MessageBoxButtons, Optional ByVal sDetail As String = "") As System.Windows.Forms.DialogResult
            ' Every branch passes ParentForm on. The OK and YesNo helpers switch to the overload
            ' without an owner when it is Nothing.
            Select Case iButton
                Case Windows.Forms.MessageBoxButtons.OK
                    Return DispInfomationMsg(ParentForm, sDetail & CResource.GetResource(sResource))
                Case Windows.Forms.MessageBoxButtons.YesNo
                    Return DispYesNoMsg(ParentForm, sDetail & CResource.GetResource(sResource))
                Case Else
                    Return System.Windows.Forms.MessageBox.Show(ParentForm, sDetail & CResource.GetResource(sResource), myMessageBoxTitle, iButton, Windows.Forms.MessageBoxIcon.Information)
            End Select
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn với nội dung thông báo người dùng cần xác nhận (có phụ thuộc vào form cha)<br/>
        ''' </summary>
        ''' <param name="ParentForm">Form mà MessageBox có thể xuất hiện ở giữa so với form này</param>
        ''' <param name="sDetail">Nội dung giải thích cho mã Resource.</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>
        ''' thay thế hàm ShowConfirmMsg(sHeader As String, iButton As MessageBoxButtons)
        ''' được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </remarks>
        Public Function ShowDetailMsg(ByVal ParentForm As Form, ByVal sDetail As String) As System.Windows.Forms.DialogResult
            ' sDetail is shown as given, and no resource key is involved.
            Return DispInfomationMsg(ParentForm, sDetail)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hiển thị cửa sổ MessageBox tiêu chuẩn chỉ có thể nhấn OK, với icon dạng warning, không phụ thuộc Form cha<br/>
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="sDetail">giá trị kiểu chuỗi.Mã Resource</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        ''' <remarks>
        ''' thay thế ShowErrorMsg(sHeader As String, sResource As String, sCannotUseCharacters As String)
        ''' đã được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </remarks>
        Public Function ShowErrorMsg(ByVal sResource As String, Optional ByVal sDetail As String = "") As System.Windows.Forms.DialogResult
            ' sDetail goes before the resource text. ShowErrorMsgBackDetail instead puts its extra
            ' text after, on a new line.
            Return DispWarningMsg(sDetail & CResource.GetResource(sResource))
        End Function

        Public Function ShowErrorMsgJapanese(ByVal sMessage As String, Optional ByVal sDetail As String = "") As System.Windows.Forms.DialogResult
            ' sMessage is shown as given, with sDetail in front and no resource lookup.
            Return DispWarningMsg(sDetail & sMessage)
        End Function

        '------------------------------------------------------------------------------------
        ''' <summary>
        ''' thêm để thay thế hàm ShowErrorMsgBackDetail(sHeader As String, sResource As String, sCannotUseCharacters As String)
        ''' được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="sCannotUseCharacters">giá trị kiểu chuỗi.Mã Resource</param>
        '-------------------------------------------------------------------------------------
        Public Function ShowErrorMsgBackDetail(ByVal sResource As String, ByVal sCannotUseCharacters As String) As System.Windows.Forms.DialogResult
            Dim sMessage As String = ""
            sMessage = sMessage & CResource.GetResource(sResource)
            ' The line break is added only when there is extra text, so an empty value leaves just
            ' the resource message. In Visual Basic Nothing compares equal to "", so Nothing is
            ' handled the same way.
            If sCannotUseCharacters <> "" Then
                sMessage = sMessage & vbNewLine & sCannotUseCharacters
            End If
            Return DispWarningMsg(sMessage)
        End Function
        '--------------------------------------------------------------------------------------------------------------------
        ''' <summary>
        ''' thêm để thay thế hàm ShowExceptionErrorMsgExit(ByVal objEx As System.Exception)
        ''' được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </summary>
        ''' <param name="objEx">objEx giá trị kiểu System.Exception.</param>
        '--------------------------------------------------------------------------------------------------------------------
        Public Sub ShowExceptionErrorMsg(ByVal objEx As System.Exception)
            ' The box is modal, so the user sees the text before Exit is requested. The text is
            ' the resource, then the exception message, then two line breaks. objEx must not be
            ' Nothing, because its Message is read.
            ShowSystemErrorMsg(CResource.GetResource("Message_ExitSystem") & objEx.Message & vbNewLine & vbNewLine)
            ' Application.Exit asks all message loops to close and then returns, so the caller's
            ' code after this call still runs.
            System.Windows.Forms.Application.Exit()
        End Sub
        ''' <summary>
        ''' <para>Hiển thị cửa sổ MessageBox tiêu chuẩn với nội dung thông báo người dùng cần xác nhận (không phụ thuộc Form cha)<br/>
        ''' nối từ Resource và giá trị tham số truyền vào. <br/>
        ''' thêm để thay thế hàm ShowConfirmMsgBackDetail(sHeader As String, sResource As String, sDetail As String) <br/>
        ''' được thực hiện ở lớp CMessageBox của DeviceConfiguration
        ''' </para>
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="sDetail">nối vào Resource</param>
        ''' <returns>Trả về kiểu kết quả System.Windows.Forms.DialogResult</returns>
        Public Function ShowConfirmMsgBackDetail(ByVal sResource As String, ByVal sDetail As String) As System.Windows.Forms.DialogResult
            ' Here the extra text follows the resource text with no separator, the reverse of
            ' ShowConfirmMsg.
            Return DispInfomationMsg(Nothing, CResource.GetResource(sResource) & sDetail)
        End Function
        ''' <summary>
        ''' <para>Hiển thị cửa sổ MessageBox tiêu chuẩn với nội dung thông báo người dùng thông tin, của máy in<br/>
        ''' </para>
        ''' </summary>
        ''' <param name="sResource">Mã Resource</param>
        ''' <param name="iButton">(optional)OK hoặc YesNo, có thể không phải truyền nếu muốn dùng OK mặc định</param>
        Public Function ShowMsgWithProduct(ByVal sResource As String, _
                                           Optional ByVal iButton As System.Windows.Forms.MessageBoxButtons = Windows.Forms.MessageBoxButtons.OK) As System.Windows.Forms.DialogResult
            ' OK is the default, so a call with only the key gives an information box.
            Select Case iButton
                Case Windows.Forms.MessageBoxButtons.OK
                    Return DispInfomationMsg(Nothing, CResource.GetResource(sResource))
                Case Windows.Forms.MessageBoxButtons.YesNo
                    Return DispYesNoMsg(Nothing, CResource.GetResource(sResource))
                Case Else
                    ' This branch passes no icon, while the matching branch in ShowConfirmMsg uses
                    ' Information.
                    Return System.Windows.Forms.MessageBox.Show(CResource.GetResource(sResource), myMessageBoxTitle, iButton)
            End Select
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' <para>Hiển thị cửa sổ MessageBox tiêu chuẩn có thể chọn Yes hoặc No, với icon dạng question<br/>
        ''' </para>
        ''' </summary>
        Public Function ShowYesNoMsg(ByVal sResource As String) As System.Windows.Forms.DialogResult
            ' No owner form is passed, so the question box is not tied to any form.
            Return DispYesNoMsg(Nothing, CResource.GetResource(sResource))
        End Function
        Public Function GetProgressMsgSearchMFP() As String
            ' The same resource text is always returned, with nothing formatted into it.
            Return CResource.GetResource("Message_ChangingName")
        End Function
        ''' <summary>
        '''GetProgressMsgTrack(strIP, strTrack)
        ''' </summary>
        Public Function GetProgressMsgTrack(ByVal sResourceNo As String, _
                                            ByVal sIP As String, _
                                            ByVal sTrack As String) As String
            ' The resource text is a format string, with {0} taking sIP and {1} taking sTrack. A
            ' text using {2} or higher throws FormatException, and literal braces must be doubled.
            ' For example, "{0}: {1}" with "dev1" and "T1" gives "dev1: T1".
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sTrack)
        End Function

        '/*------------------------------------------------------------------------------------*/
        Public Function GetProgressMsgUser(ByVal sResourceNo As String, _
                                          ByVal sIP As String, _
                                          ByVal sUser As String) As String
            ' The format rule is the same as in GetProgressMsgTrack, with {0} for sIP and {1} for
            ' sUser.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sUser)
        End Function
        ''' <summary>
        ''' <para>でパラメーター3個関数: Device's abbreviation（部門略称用）</para>
        ''' </summary>
        Public Function GetProgressMsgAbbr(ByVal sResourceNo As String, _
                              ByVal sIP As String, _
                              ByVal sAbbr As String) As String
            ' {0} is sIP and {1} is sAbbr, and a resource using {2} or higher throws
            ' FormatException.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sAbbr)
        End Function
        ''' <summary>
        '''<para> Hàm đơn giản ghép nội dung thô với IP và nội dung thô với tên nhóm</para>
        ''' </summary>
        Public Function GetProgressMsgGroup(ByVal sResourceNo As String, _
                              ByVal sIP As String, _
                              ByVal sGroup As String) As String
            ' {0} is sIP and {1} is sGroup, under the same format rule as GetProgressMsgTrack.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sGroup)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        '''<para> Group abbreviation be used at the progress bar of the Copy Configuration</para>
        ''' </summary>
        Public Function GetProgressMsgGroupAbbr(ByVal sResourceNo As String, _
                      ByVal sIP As String, _
                      ByVal sGroupAbbr As String) As String
            ' {0} is sIP and {1} is sGroupAbbr, under the same format rule as GetProgressMsgTrack.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sGroupAbbr)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        '''<para>Copy User（ユーザーコピー用）</para>
        ''' </summary>
        Public Function GetProgressMsgTo(ByVal sResourceNo As String, _
                             ByVal sIP As String, _
                             ByVal sTo As String) As String
            ' {0} is sIP and {1} is sTo, under the same format rule as GetProgressMsgTrack.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sTo)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' <para>Business program</para>
        ''' </summary>
        Public Function GetProgressMsgProgram(ByVal sResourceNo As String, _
                             ByVal sIP As String, _
                             ByVal sProgram As String) As String
            ' {0} is sIP and {1} is sProgram, under the same format rule as GetProgressMsgTrack.
            Return String.Format(CResource.GetResource(sResourceNo), sIP, sProgram)
        End Function
        ''' <summary>
        ''' <para>Other messages</para>
        ''' </summary>
        ''' <remarks>sIPの説明：メッセージに付加する文字列を進捗ステータスのデバイス名にする
        ''' 例：複数端末デバイス時刻同期処理）</remarks>
        Public Function GetProgressMsg(ByVal sResourceNo As String, _
                             Optional ByVal sIP As String = "") As String
            ' Only {0} is filled, so a resource that also uses {1} throws FormatException. When
            ' sIP is left out, {0} becomes empty.
            Return String.Format(CResource.GetResource(sResourceNo), sIP)
        End Function

        Public Function GetResultMsg(ByVal sResourceNo As String) As String
            ' There is no formatting, so braces in the resource text are returned as they are.
            Return CResource.GetResource(sResourceNo)
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Hàm tạo destaination , thêm args vào sau phần base resource của message
        ''' </summary>
        ''' <param name="sResourceNo">System.String.Key Value resource of message </param>
        ''' <returns>System.Boolean</returns>
        Public Function ShowConfirmMessage(ByVal sResourceNo As String, _
                                   ByVal ParamArray args() As Object) As Boolean
            Dim sBaseResource As String
            Dim sResultResource As String
            sBaseResource = CResource.GetResource(sResourceNo)
            ' args is passed as the whole format argument array. With no args, any placeholder in
            ' the resource throws FormatException.
            sResultResource = String.Format(sBaseResource, args)
            ' Only an OK button is offered, so the result is True whenever the box returns OK.
            If System.Windows.Forms.MessageBox.Show(sResultResource, myMessageBoxTitle, System.Windows.Forms.MessageBoxButtons.OK) = DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        End Function

        '/*------------------------------------------------------------------------------------*/
        ''' <summary>
        ''' Show message with Cancel button yes -> cancel. no -> none
        ''' </summary>
        ''' <param name="sResource">key: string. </param>
        ''' <returns> none or cancel</returns>
        Public Function ShowCancelButtonMsg(ByVal sResource As String) As System.Windows.Forms.DialogResult
            ' Yes maps to Cancel and anything else maps to None. Assigned to a modal form's
            ' DialogResult, Cancel closes the form and None keeps it open.
            If ShowYesNoMsg(sResource) = Windows.Forms.DialogResult.Yes Then
                Return Windows.Forms.DialogResult.Cancel
            Else
                Return Windows.Forms.DialogResult.None
            End If
        End Function
        Public Function ShowCancelButtonMsg(ByVal sResource As String, ByVal blnEdit As Boolean) As System.Windows.Forms.DialogResult
            ' When nothing was edited, Cancel is returned at once without asking.
            If blnEdit Then
                If ShowYesNoMsg(sResource) = Windows.Forms.DialogResult.Yes Then
                    Return Windows.Forms.DialogResult.Cancel
                Else
                    Return Windows.Forms.DialogResult.None
                End If
            Else
                Return Windows.Forms.DialogResult.Cancel
            End If
        End Function
        ''' <summary>
        '''<para> Show Back button on the confirm dialog box. yes -> no, no -> none</para>
        ''' </summary>
        ''' <param name="sResource">key: string. </param>
        ''' <returns> none or back</returns>
        ''' <remarks>Không nên dùng</remarks>
        Public Function ShowBackButtonMsg(ByVal sResource As String) As System.Windows.Forms.DialogResult
            ' Yes maps to No, not Cancel, and any other answer maps to None.
            If ShowYesNoMsg(sResource) = Windows.Forms.DialogResult.Yes Then
                Return Windows.Forms.DialogResult.No
            Else
                Return Windows.Forms.DialogResult.None
            End If
        End Function
    End Class
End Namespace
