' Edits two child text values of the EM_clsStructure assigned to List, which must be set before
' the form loads. Load binds both text boxes to List.ListBind and enters search status. Save
' validates the first box, calls ListWrite then ListSave, and sets DialogResult to OK only when
' ListSave returns True.
Imports Welvotro.Libs

Public Class EM_frmStructureNode
    Inherits Libs.JS_Form

    Private _List As EM_clsStructure
    Property List() As EM_clsStructure
        Set(ByVal value As EM_clsStructure)
            _List = value
        End Set
        Get
            Return _List
        End Get
    End Property

    Private Sub Bind()
        ' A List left as Nothing makes this line throw during Load.
        txtChildText1.DataBindings.Add(New Binding("Text", List.ListBind, "ChildText1", True))
        txtChildText2.DataBindings.Add(New Binding("Text", List.ListBind, "ChildText2", True))
    End Sub

#Region "Events"
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Bind()
        iStatus = FORM_STATUS.SEARCH
        JS_ActionBar1.ResizeWidth()

    End Sub

#Region "JS_ActionBar"

    Private Sub JS_ActionBar1_ClickSave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.ClickSave

        ' A True result means validation failed, so nothing is written or saved.
        If JS_Funs.JS_ErrorValidate(txtChildText1, "") Then Exit Sub

        With List
            .ListWrite()
            If .ListSave Then DialogResult = Windows.Forms.DialogResult.OK
        End With

    End Sub


    Private Sub JS_ActionBar1_StatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JS_ActionBar1.StatusChanged

        With JS_ActionBar1
            ' Runs on every status change, so Close stays enabled in every status.
            .CloseEnable = True
        End With

    End Sub

#End Region

#End Region

End Class
