Imports Microsoft.VisualBasic
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web

Public Class HK_FloorMaster
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' The business-layer object is created anew in each handler that uses it and set back to
    ''' Nothing in the Finally blocks, so it holds no state between postbacks.
    ''' </summary>
    Private _hkBLL As Cylaza.Sysatro.CAS.Domain.HouseKeepingBLL
    Private _florDto As Cylaza.Sysatro.CAS.Core.FlorrMasterDto
    ''' <summary>
    ''' Holds the result of the insert call in btnSave_ServerClick; no other method reads it.
    ''' </summary>
    Private _saved As Boolean = False
    Private _genFn As New GenFunction

    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load


        ' The grid is bound here only on the first request; on postbacks the GridView restores its
        ' rows from view state, and each grid or button handler rebinds when it needs fresh data.
        If Not Page.IsPostBack Then
            FillGrid(FilterCondition())

        End If
    End Sub


    ''' <summary>
    ''' With addScriptTag set, the script is wrapped in a jQuery ready handler so it runs only after
    ''' the page DOM has loaded.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        Dim myScript As String
        If addScriptTag = True Then
            myScript = "$(document).ready(function() {   " & Script & "});"
        Else
            myScript = Script
        End If
        ' The key joins a timestamp to the second with a random value. ScriptManager registers a
        ' given type and key pair only once, so distinct keys let several blocks in one request
        ' all be emitted.
        ScriptManager.RegisterClientScriptBlock(Page, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") + CType(Rnd(1500), String), myScript, True)
    End Sub

    ''' <summary>
    ''' Builds the WHERE fragment passed to GetFloor, or returns an empty string when the box is
    ''' blank. For example, the entry "a'b" yields " FLOORMSTR.FLOOR_DESC LIKE '%A''B%'": the text
    ''' is upper-cased and each quote is doubled.
    ''' </summary>
    Private Function FilterCondition() As String
        Dim sCondition As String = ""
        If txtFloorName.Value.Trim.Length > 0 Then
            sCondition = " FLOORMSTR.FLOOR_DESC LIKE '%" & (txtFloorName.Value.Trim.ToUpper).Replace("'", "''") & "%'"
        End If
        Return sCondition
    End Function


    ''' <summary>
    ''' Callers set EditIndex and PageIndex before calling, because DataBind renders the grid with
    ''' those values. An empty table binds Nothing, so the grid shows its empty state rather than
    ''' stale rows.
    ''' </summary>
    Private Sub FillGrid(Optional ByVal _filtr As String = "")
        _hkBLL = New Cylaza.Sysatro.CAS.Domain.HouseKeepingBLL
        Dim _dt As DataTable = _hkBLL.GetFloor(_filtr)
        With grdFloor
            If _dt.Rows.Count > 0 Then
                .DataSource = _dt
                .DataBind()
            Else
                .DataSource = Nothing
                .DataBind()
            End If
        End With

    End Sub


    Protected Sub grdFloor_RowCancelingEdit(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewCancelEditEventArgs) Handles grdFloor.RowCancelingEdit
        grdFloor.EditIndex = -1
        FillGrid(FilterCondition)
    End Sub

    Protected Sub grdFloor_RowEditing(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewEditEventArgs) Handles grdFloor.RowEditing
        grdFloor.EditIndex = e.NewEditIndex
        FillGrid(FilterCondition)
    End Sub

    ''' <summary>
    ''' The edit index is cleared so the edit row does not move onto whatever record sits at the
    ''' same position on the new page.
    ''' </summary>
    Protected Sub grdFloor_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdFloor.PageIndexChanging
        grdFloor.EditIndex = -1
        grdFloor.PageIndex = e.NewPageIndex
        FillGrid(FilterCondition)
    End Sub
    ''' <summary>
    ''' Inserts a new floor using mode "N". Every branch re-enables the save button through a client
    ''' script.
    ''' </summary>
    Protected Sub btnSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.ServerClick
        _hkBLL = New Cylaza.Sysatro.CAS.Domain.HouseKeepingBLL
        _florDto = New Cylaza.Sysatro.CAS.Core.FlorrMasterDto
        If txtFloorName.Value.Trim.Length > 0 Then
            Try
                _florDto.sFloorName = txtFloorName.Value.Trim.ToUpper
                _saved = _hkBLL.saveEditFloor(_florDto, "N")
                ' A False result is turned into an exception so it follows the same logging and
                ' error-message path as a real failure.
                If _saved = False Then Throw New Exception("saveEditFloor saved no floor.")

                RunScript("  $('[id*=btnSave]').attr('disabled', false);")
                _genFn.RunScript(Me, "ShowSuccess();", False)

                ' The grid is reloaded unfiltered. The same text box serves as the search box and
                ' still holds the new name, so FilterCondition would narrow the list to it.
                FillGrid("")
                txtFloorName.Value = ""
            Catch ex As Exception
                _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                RunScript("  $('[id*=btnSave]').attr('disabled', false);")
                _genFn.RunScript(Me, "ShowError('Error','Failed to Save Floor.');", False)
                _genFn.RunScript(Me, "$('#txtFloorName').focus();", False)
            Finally
                _hkBLL = Nothing
                _florDto = Nothing
            End Try
        Else
            RunScript("  $('[id*=btnSave]').attr('disabled', false);")
            _genFn.RunScript(Me, "ShowError('Warning','Must Enter Floor Name.....');", False)
            _genFn.RunScript(Me, "$('#txtFloorName').focus();", False)
        End If
    End Sub

    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.ServerClick
        FillGrid(FilterCondition)
    End Sub

    Protected Sub btnCancel_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.ServerClick
        ' Only the text box is cleared; the grid keeps its current filtered rows until the next
        ' search or rebind.
        txtFloorName.Value = ""
    End Sub

    ''' <summary>
    ''' Reads the floor code from the edit row's hidden field and the name from that row's own text
    ''' box, then saves with mode "E".
    ''' </summary>
    Protected Sub grdFloor_RowUpdating(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewUpdateEventArgs) Handles grdFloor.RowUpdating
        Dim Updated As Boolean
        Dim rowIndex As Integer = e.RowIndex
        ' If a template lacks either control, FindControl gives Nothing and the later .Value
        ' access throws. The Catch below then logs it as an update failure.
        Dim _hidFlcode As HtmlInputHidden = CType(Me.grdFloor.Rows(rowIndex).FindControl("hidFlCode"), HtmlInputHidden)
        Dim _flname As HtmlInputText = CType(Me.grdFloor.Rows(rowIndex).FindControl("txtFloorName"), HtmlInputText)

        _hkBLL = New Cylaza.Sysatro.CAS.Domain.HouseKeepingBLL
        _florDto = New Cylaza.Sysatro.CAS.Core.FlorrMasterDto

        Updated = False
        Try


            If _flname.Value.Trim.Length > 0 Then

                _florDto.sFloorName = _flname.Value.Trim.ToUpper
                _florDto.sFlorCode = _hidFlcode.Value.Trim

                Updated = _hkBLL.saveEditFloor(_florDto, "E")

                If Updated = True Then

                    ' Edit mode is left only on success; after a failed save the row stays
                    ' editable so the user can retry.
                    grdFloor.EditIndex = -1
                    FillGrid(FilterCondition)
                    RunScript("ShowError('Info','Data Saved Successfully ')")
                Else
                    _genFn.RunScript(Me, "ShowError('Error','Failed to Update Floor.');", False)
                End If
            Else
                ' The row's text box is targeted by its ClientID, since its rendered id differs
                ' from the page-level txtFloorName.
                _genFn.RunScript(Me, "$('#" & _flname.ClientID & "').focus();", False)
                _genFn.RunScript(Me, "ShowError('Error','Must Enter Vaild Floor Name ');", False)
            End If
        Catch ex As Exception
            _genFn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFn.RunScript(Me, "ShowError('Error','Failed to Update Floor.');", False)
            _genFn.RunScript(Me, "$('#txtFloorName').focus();", False)
        Finally
            _hkBLL = Nothing
            _florDto = Nothing
        End Try
    End Sub
End Class
