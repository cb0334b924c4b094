' Prepares the order list grid: dgvList gets a layout keyed by this form's menu ID, then
' checkbox-based multi-row selection.
Imports Welvotro.HR
Imports Welvotro.Libs
Imports Welvotro.AP
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports Welvotro.Libs.JS_GridView
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Partial Public Class MM_frmOrder
    Inherits Welvotro.Libs.JS_Form


#Region "——数量计算器"

    '数量计算器

#End Region

#Region "数量ItemUID计算器"



#End Region

    ''' <summary>
    ''' 订单清单简化
    ''' </summary>
    Private Sub GridList()
        Dim Table As New JS_GridLayout
        With Table
            ' The form's menu ID serves as the grid's layout identifier.
            .GridID = Me.MenuAllow.MenuID

            .GridView = Me.dgvList
            ' Runs only after GridID and GridView have both been assigned.
            .GridLayout()

        End With

        Me.dgvList.OptionsSelection.MultiSelect = True
        Me.dgvList.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DefaultBoolean.True
        ' Checkbox row selection takes effect only with MultiSelect enabled, and the header
        ' checkbox toggles all rows.
        Me.dgvList.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
    End Sub

End Class
