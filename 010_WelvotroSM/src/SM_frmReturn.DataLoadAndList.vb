' Fills the return form's lookup controls and grid column editors, and sets up the list grid and
' its find bar. The object loader and ComboLoad filter shared JS_Common tables with LINQ, such as
' customers, employees or accounts of a given iAccount kind, turn the result back into a table
' with JS_Linq2Table, and pass it to a CL helper bound to one search box, grid editor or combo.
' Each *_DataLoad routine attaches itself to its control's AftRefresh event only when IsShowed is
' false, so reloads run after the form is shown do not attach it again. FindBarLoad sets the
' default filters from List.Trans.iLoad and runs the first query, and Thrilldown then replaces
' them to open a single document passed in MenuAllow.EntryID.
Imports Welvotro.AP
Imports Welvotro.Libs
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class SM_frmReturn
    Inherits Libs.JS_Form


#Region " Combo DataLoad "

    ''' <summary>
    ''' Three queries feed five controls: the object and debt-object boxes share the customer rows,
    ''' staff and deliverer share the employee rows, and the ReceiverID grid editor gets every row
    ''' not flagged as a department.
    ''' </summary>
    Private Sub Object_DataLoad()
        Dim oObject As New CL.CL_slkObjectList
        Dim oDebtObj As New CL.CL_slkObjectList
        Dim oStaff As New CL.CL_slkObjectList
        Dim oDeliver As New CL.CL_slkObjectList
        Dim oBody As New CL.CL_slkObjectList
        ' TryCast yields Nothing when the ReceiverID column editor is not a JS_SearchX.
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvCom.Columns("ReceiverID").ColumnEdit, Libs.JS_SearchX)
        ' The queries are deferred and run inside JS_Linq2Table. Field(Of Boolean) throws on
        ' DBNull, so the IsCustomer, IsEmployee and IsDepartment flags must hold a value in every
        ' row.
        Dim qCustomer As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsCustomer") Select row
        Dim qEmployee As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtObject Where row.Field(Of Boolean)("IsEmployee") Select row
        Dim qObject As EnumerableRowCollection(Of DataRow) = From row In JS_Common.JS_dtObject Where Not row.Field(Of Boolean)("IsDepartment") Select row

        '1. Customer search and combo
        'Khách hàng, nhà cung cấp
        With oObject
            .Search = slkObjectID
            .DataSet(Libs.JS_Data.JS_Linq2Table(qCustomer, JS_Common.JS_dtObject))
        End With

        'Đối tượng công nợ
        With oDebtObj
            .Search = slkDebtObjID
            .DataSet(Libs.JS_Data.JS_Linq2Table(qCustomer, JS_Common.JS_dtObject))
        End With

        '2. Staff search and combo
        With oStaff
            .Search = slkStaffID
            .DataSet(Libs.JS_Data.JS_Linq2Table(qEmployee, JS_Common.JS_dtObject))
        End With

        '3. Deliver search and combo
        With oDeliver
            .Search = slkDeliverID
            .DataSet(Libs.JS_Data.JS_Linq2Table(qEmployee, JS_Common.JS_dtObject))
        End With

        '4. Receiver search
        With oBody
            .SearchX = oSearchX
            .DataSet(Libs.JS_Data.JS_Linq2Table(qObject, JS_Common.JS_dtObject))
        End With

        ' Once the form is shown, a reload fired by AftRefresh only rebinds the data and does not
        ' attach the handlers a second time.
        If IsShowed Then Return
        AddHandler slkObjectID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDebtObjID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkStaffID.AftRefresh, AddressOf Object_DataLoad
        AddHandler slkDeliverID.AftRefresh, AddressOf Object_DataLoad
        AddHandler oSearchX.AftRefresh, AddressOf Object_DataLoad
    End Sub

    ''' <summary>
    ''' The grid editor gets a Copy of the shared table, so edits made through it leave
    ''' JS_Common.JS_dtLocal unchanged.
    ''' </summary>
    Private Sub Local_DataLoad()
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("LocalID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkLocalList
            .SearchX = oSearchX
            .DataSet(JS_Common.JS_dtLocal.Copy)
        End With
        If IsShowed Then Return
        AddHandler oSearchX.AftRefresh, AddressOf Local_DataLoad
    End Sub

    ''' <summary>
    ''' Follows the same pattern as Local_DataLoad: it binds a copy of the shared item table to the
    ''' ItemID editor and attaches itself to AftRefresh on first load only.
    ''' </summary>
    Private Sub Item_DataLoad()
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("ItemID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkItemList
            .SearchX = oSearchX
            .DataSet(JS_Common.JS_dtItem.Copy)
        End With

        If IsShowed Then Return
        AddHandler oSearchX.AftRefresh, AddressOf Item_DataLoad
    End Sub

    Private Sub Color_DataLoad()
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("ColorID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkItemColor
            .SearchX = oSearchX
            .DataSet(JS_Common.JS_dtColor.Copy)
        End With

        If IsShowed Then Return
        AddHandler oSearchX.AftRefresh, AddressOf Color_DataLoad
    End Sub

    ''' <summary>
    ''' The Color, Size and Abc loaders differ only in the grid column, CL helper class and shared
    ''' table they use.
    ''' </summary>
    Private Sub Size_DataLoad()
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("SizeID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkItemSize
            .SearchX = oSearchX
            .DataSet(JS_Common.JS_dtSize.Copy)
        End With

        If IsShowed Then Return
        AddHandler oSearchX.AftRefresh, AddressOf Size_DataLoad
    End Sub

    Private Sub Abc_DataLoad()
        Dim oSearchX As Libs.JS_SearchX = TryCast(dgvItem.Columns("AbcID").ColumnEdit, Libs.JS_SearchX)
        With New CL.CL_slkItemAbc
            .SearchX = oSearchX
            .DataSet(JS_Common.JS_dtAbc.Copy)
        End With

        If IsShowed Then Return
        AddHandler oSearchX.AftRefresh, AddressOf Abc_DataLoad
    End Sub

#End Region

#Region " User Procedure "

    ''' <summary>
    ''' Restores the saved grid layout keyed by the menu ID, then applies the quantity-only rule on
    ''' top of it. Hiding the columns after Layout keeps a saved layout from making them visible
    ''' again.
    ''' </summary>
    Private Sub GridList()
        dgcList.Dock = DockStyle.Fill
        With New Libs.JS_GridLayout
            .GridID = MenuAllow.MenuID
            .GridView = dgvList
            .Layout()

        End With
        With dgvList
            .IsCustomSelection = True

            If AP_Shared.DefaultSM.IsOnlyQty Then
                .Columns("OrglAmt").Visible = False
                .Columns("BaseAmt").Visible = False
            End If
        End With
    End Sub

    Private Sub FindBarLoad()
        Dim oFind1 As New Libs.JS_Find
        Dim oFind2 As New Libs.JS_Find

        ' iLoad 1 filters on today's document date, and 2 filters on the current period. Any other
        ' value adds two filters instead: IsNoneVat = 1 and iHadSV <= 1.
        Select Case List.Trans.iLoad
            Case 1
                With oFind1
                    .DataField = "DocumentDate"
                    .DataFunc = "="
                    .DataValue = JS_Common.JS_CurrentDate
                End With
            Case 2
                With oFind1
                    .DataField = "PeriodID"
                    .DataFunc = "Like"
                    .DataValue = JS_Common.JS_PeriodID
                End With
            Case Else
                With oFind1
                    .DataField = "IsNoneVat"
                    .DataFunc = "="
                    .DataValue = 1
                End With
                With oFind2
                    .DataField = "iHadSV"
                    .DataFunc = "<="
                    .DataValue = 1
                End With
        End Select

        With JS_FindBar1
            .DockPanel = DockPanel1
            .FindDefaultAdd(oFind1)
            .FindDefaultAdd(oFind2)
            ' The Except clause is built by string concatenation and limits the results to rows
            ' whose G.TransID equals this menu's ID.
            .Except = " (G.TransID='" & MenuAllow.MenuID & "')"
            .IsLockNoneFind = True
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With
    End Sub

    ''' <summary>
    ''' Runs only when another screen has passed a document ID in MenuAllow.EntryID and iStatus is 0
    ''' or 1. It replaces the default filters with a DocumentID Like filter and reruns the find.
    ''' </summary>
    Private Sub Thrilldown()
        If MenuAllow.EntryID.Equals("") Then Exit Sub
        If iStatus > 1 Then Exit Sub

        Dim oFind As New Libs.JS_Find
        With oFind
            .DataField = "DocumentID"
            .DataFunc = "Like"
            .DataValue = MenuAllow.EntryID
        End With

        With JS_FindBar1
            .FindDefaultClear()
            .FindDefaultAdd(oFind)
            .FindLoad(MenuAllow.MenuID)
            .Find()
        End With

        ' Clearing EntryID makes the drill-down happen once; a later call exits at the first
        ' check.
        MenuAllow.EntryID = ""
    End Sub

#End Region

#Region " CL Combo "

    ''' <summary>
    ''' CalcSM and Frw receive the menu's TransID before Frw.DataLoad runs.
    ''' </summary>
    Private Sub ComboLoad()
        CalcSM.TransID = MenuAllow.MenuID
        Frw.TransID = MenuAllow.MenuID
        Frw.DataLoad()

        '1.1 Branch
        With New CL.AD_cmbBranchList
            .MenuID = MenuAllow.MenuID
            .Combo = cmbBranchID
            .IsAllow = True
            .iMRP = 1
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '2. Debt
        With New CL.CL_cmbAccountList
            .Combo = cmbDebtAcctID
            ' The debt combo gets accounts whose iAccount is 2 or 3, except those whose ID starts
            ' with "3387". The Byte is widened with CInt so Contains can compare it with the
            ' Integer array. For example, a row with iAccount 3 and AccountID "1311" is kept,
            ' while iAccount 3 with "33871" is dropped.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where {2, 3}.Contains(CInt(row.Field(Of Byte)("iAccount"))) AndAlso Not row.Field(Of String)("AccountID").StartsWith("3387") Select row), JS_Common.JS_dtAcct))
        End With

        '3. Vat
        With New CL.CL_cmbAccountList
            .Combo = cmbVatAcctID
            ' The VAT combo takes only iAccount 4, and the cost combo below takes only iAccount 7.
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 4 Select row), JS_Common.JS_dtAcct))
        End With

        '4. Cost
        With New CL.CL_cmbAccountList
            .Combo = cmbCostAcctID
            .DataSet(Libs.JS_Data.JS_Linq2Table((From row In JS_Common.JS_dtAcct Where row.Field(Of Byte)("iAccount") = 7 Select row), JS_Common.JS_dtAcct))
        End With

        '7. Project
        With New CL.CL_slkProjList
            .Search = slkProjID
            .DataSet(JS_Common.JS_dtProj.Copy)
        End With

        '7.1 Job
        With New CL.CL_slkJobList
            .Search = slkJobID
            .DataSet(JS_Common.JS_dtJob.Copy)
        End With

        '7.2 Cost
        With New CL.CL_slkCostList
            .Search = slkCostID
            .DataSet(JS_Common.JS_dtCost.Copy)
        End With

        '7.3 Payment
        With New CL.CL_cmbPaymentList
            .Combo = cmbPaymentID
            ' Unlike the table-fed lookups above, the payment, nation and truck lists load through
            ' DataLoad with a WHERE clause that shows unlocked rows only.
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '8. Nation
        With New CL.CL_cmbNationList
            .Combo = cmbCusNationID
            .Where = " WHERE (IsLocked=0)"
            .DataLoad()
        End With

        '9. Car
        With New CL.CL_slkTruckList
            .Search = slkDevTruckID
            ' The filter names the T alias, so it must match the alias used in CL_slkTruckList's
            ' query.
            .Where = " WHERE (T.IsLocked=0)"
            .DataLoad()
        End With

        '9.1 Currency
        With New CL.CL_cmbForgList
            .Combo = cmbOrglID
            .DataSet(JS_Common.JS_dtOrgl.Copy)
        End With

        'System Id
        '10. Data
        With New CL.AP_cmbSystemList
            ' The three system combos share one class and differ only in FilterID, which picks the
            ' iData, iApp or iClosed entries.
            .Combo = cmbiData
            .FilterID = "iData"
            .DataLoad()
        End With

        '10.1 App
        With New CL.AP_cmbSystemList
            .Combo = cmbiApp
            .FilterID = "iApp"
            .DataLoad()
        End With

        '10.3 iClosed
        With New CL.AP_cmbSystemList
            .Combo = cmbiClosed
            .FilterID = "iClosed"
            .DataLoad()
        End With

    End Sub

#End Region

End Class
