' Lets a user with edit or add rights view and change the date-lock settings of each unlocked
' user. On load the grid layout is applied, unlocked users fill the tree, and txtUserID and
' txtUserName are bound to the same user list. Whenever txtUserID's text changes, AllowLoad
' reloads that user's settings into the grid. Saving checks every row in IsCheckDetail before
' DataSave runs, then reloads the grid. Text comparison is case-insensitive here, so the Select
' Case on column names ignores case.
Option Compare Text
Imports DevExpress.XtraGrid
Imports Welvotro.Libs.JS_Data
Imports Welvotro.Libs

Public Class AD_frmDateLocked
#Region "Properties"
    Private Property User As New AD_clsUserList
    Private Property Allow As New AD_clsDateLocked
#End Region

#Region "Functions"
    ''' <summary>
    ''' Applies the saved grid layout keyed by this menu's ID, then turns on multiple cell
    ''' selection.
    ''' </summary>
    Private Sub GridView()
        Dim s As New Libs.JS_GridLayout
        With s
            .GridID = MenuAllow.MenuID
            .GridView = dgvAllow
            .Layout()
        End With
        dgvAllow.OptionsSelection.MultiSelect = True
        dgvAllow.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
    End Sub
    Private Sub UserLoad()
        ' Only users with IsLocked = 0 are listed.
        Dim strFillter As String = "WHERE (IsLocked=0)"
        User.ListLoad(strFillter)

        With tvUser
            .OptionsView.ShowAutoFilterRow = True
            .OptionsView.AutoWidth = False
            .OptionsBehavior.ReadOnly = True

            .KeyFieldName = "UserID"
            .ParentFieldName = "UserID"
            .DataSource = User.ListBind
            .ExpandAll()

        End With

        ' Hides every column except UserID and UserName.
        For i As Integer = 0 To tvUser.Columns.Count - 1
            Select Case tvUser.Columns(i).FieldName
                Case "UserID", "UserName"
                    tvUser.Columns(i).Visible = True
                Case Else
                    tvUser.Columns(i).Visible = False
            End Select
        Next
        tvUser.Columns("UserName").Width = 200
        tvUser.Columns("UserName").Caption = "Tên Người Dùng"

        With txtUserID
            ' These text boxes follow the current row of ListBind, so changing txtUserID fires
            ' TextChanged and reloads the lock settings.
            .DataBindings.Add(New Binding("Text", User.ListBind, "UserID", True))
        End With

        With txtUserName
            .DataBindings.Add(New Binding("Text", User.ListBind, "UserName", True))
        End With

    End Sub
    Private Sub AllowLoad()
        With Allow
            ' The settings loaded are always those of the user whose ID is in txtUserID.
            .UserID = txtUserID.Text
            .DataLoad()
        End With

        dgcAllow.DataSource = Allow.DataBind
        dgvAllow.ExpandAllGroups()
    End Sub
#End Region

#Region "Procedures"

    ''' <summary>
    ''' Marks bad cells with column errors and returns False if any row has an error.
    ''' </summary>
    Private Function IsCheckDetail() As Boolean
        Dim r As Boolean = True
        Allow.DataList.AcceptChanges()
        With Allow.DataList
            For i As Integer = 0 To .Rows.Count - 1
                .Rows(i).ClearErrors()

                ' iLocked must be between 0 and 2, and an offending column is made visible so its
                ' error can be seen.
                If .Rows(i)("iLocked") < 0 OrElse .Rows(i)("iLocked") > 2 Then
                    .Rows(i).SetColumnError("iLocked", "Giá trị nhập trong khoảng: 0 <-> 2")
                    dgvAllow.Columns("iLocked").Visible = True
                End If

                ' iDate1 and iDate2 are checked only when iLocked is 1; for example iLocked 1 with
                ' iDate1 -3 flags iDate1, sets RowError and makes the function return False.
                If .Rows(i)("iLocked") = 1 Then
                    If .Rows(i)("iDate1") < 0 Then
                        .Rows(i).SetColumnError("iDate1", "Giá trị nhập >=0")
                        dgvAllow.Columns("iDate1").Visible = True
                    End If

                    If .Rows(i)("iDate2") < 0 Then
                        .Rows(i).SetColumnError("iDate2", "Giá trị nhập >=0")
                        dgvAllow.Columns("iDate2").Visible = True
                    End If
                End If

                If .Rows(i).HasErrors Then
                    .Rows(i).RowError = "Dòng này có Ô (Cell) bị báo lỗi"
                End If
            Next

            If .HasErrors Then r = False
        End With

        Return r
    End Function
#End Region

#Region "Events"
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridView()
        UserLoad()

        ' Save and Copy are both enabled only when the menu allows edit or add.
        btnSave.Enabled = MenuAllow.IsEdit Or MenuAllow.IsAdd
        btnCopy.Enabled = btnSave.Enabled
    End Sub

    Private Sub txtUserID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserID.TextChanged
        AllowLoad()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Commits the cell still being edited so that validation sees its value.
        dgvAllow.CloseEditor()
        JS_Common.JS_ErrorPro.Clear()
        If Not IsCheckDetail() Then Exit Sub

        Allow.UserID = txtUserID.Text

        If Allow.DataSave() Then
            JS_Funs.JS_ShowAlert(Me, "Đã lưu thành công.", "Thông báo . . .")
            ' Reloads the grid so it shows the saved values.
            AllowLoad()
        End If
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        JS_Common.JS_ErrorPro.Clear()
        With New AD_frmDateLockedCopy
            ' The copy dialog gets the same menu rights and the current user.
            .MenuAllow = MenuAllow
            .UserID1 = txtUserID.Text
            .UserName = txtUserName.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class
