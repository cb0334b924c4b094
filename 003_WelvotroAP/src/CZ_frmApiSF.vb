' A dialog that fetches accounts, products or sales orders created or changed within a date-time
' window and reports on each fetch. Load presets the window and ticks both the create and update
' passes. The print click turns the window into the from and to strings and picks the fetcher
' class from MenuAllow.MenuID. Each ticked pass then runs on that one instance, create before
' update, before the form closes with OK. Option Compare Text makes the menu ID matching below
' case-insensitive.
Option Compare Text

Imports Welvotro.Libs

Public Class CZ_frmApiSF
    Private Sub Me_Load(sender As Object, e As EventArgs) _
    Handles Me.Load
        'Gán đ/v các điều khiển ngày-giờ
        With ucDateTime
            ' Today has a zero time part, so the default window runs from midnight of the previous
            ' day up to the moment the form opens.
            .Date1 = Today.AddDays(-1)
            .Date2 = Now
        End With

        chkCreate.Checked = True
        chkUpdate.Checked = True
    End Sub

    ''' <summary>
    ''' A wait form covers the whole run, which ends with the dialog result set to OK.
    ''' </summary>
    Private Sub Me_ClickPrint(sender As Object, e As EventArgs) _
    Handles JS_PrintBar1.ClickPrint
        JS_WaitFormShow()

        With ucDateTime
            ' The parts are not zero-padded, so month 3, day 5, hour 9 and minute 7 come out as
            ' "3", "5", "9" and "7" rather than two-digit fields.
            from = $"{.Date1.Year}-{.Date1.Month}-{.Date1.Day} {.Date1.Hour}:{.Date1.Minute}:{.Date1.Second}"
            [to] = $"{.Date2.Year}-{.Date2.Month}-{.Date2.Day} {.Date2.Hour}:{.Date2.Minute}:{.Date2.Second}"
        End With

        Dim result As String = ""
        Dim message As String = ""

        ' A menu ID matching none of the cases fetches nothing, yet the wait form still closes and
        ' the result is still OK.
        Select Case MenuAllow.MenuID
            Case Is = "CLO"
                ' Both passes share this instance, so from and to are set once and only type
                ' changes between calls.
                With New SF_Accounts With {.from = from, .[to] = [to]}
                    If chkCreate.Checked Then
                        .type = "create"
                        ' With chkJson ticked the text in message is shown. Otherwise the returned
                        ' string is put into the count sentence.
                        result = .AccountGet(message)

                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} mã Đối tượng tạo mới trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If

                    ' The update pass starts only after the create pass's message box has been
                    ' dismissed.
                    If chkUpdate.Checked Then
                        .type = "update"
                        result = .AccountGet(message)

                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} mã Đối tượng có thay đổi trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If
                End With

            Case Is = "CLI"
                ' Products follow the same create-then-update pattern as accounts, through
                ' ProductGet.
                With New SF_Products With {.from = from, .[to] = [to]}
                    If chkCreate.Checked Then
                        .type = "create"
                        result = .ProductGet(message)
                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} mã Hàng hóa vật tư tạo mới trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If

                    If chkUpdate.Checked Then
                        .type = "update"
                        result = .ProductGet(message)
                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} mã Hàng hóa vật tư có thay đổi trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If
                End With

            Case Is = "SO"
                ' Sales orders follow the same pattern through SalesOrderGet.
                With New SF_SalesOrder With {.from = from, .[to] = [to]}
                    If chkCreate.Checked Then
                        .type = "create"
                        result = .SalesOrderGet(message)
                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} danh sách Đơn hàng tạo mới trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If

                    If chkUpdate.Checked Then
                        .type = "update"
                        result = .SalesOrderGet(message)
                        If chkJson.Checked Then
                            JS_MsgBox(message, MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        Else
                            JS_MsgBox($"Đã cập nhật {result} danh sách Đơn hàng có thay đổi trong kỳ.", MsgBoxStyle.Information, JS_MsgImage.Information, JS_MsgButton.OK)
                        End If
                    End If
                End With

        End Select

        JS_WaitFormClose()
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' These hold the last formatted window, written on each print click before any fetch reads
    ''' them.
    ''' </summary>
    Public Property from As String
    Public Property [to] As String
End Class
