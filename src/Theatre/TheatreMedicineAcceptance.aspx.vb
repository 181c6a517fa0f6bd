' A theatre page that lists the medicine acceptance records for the outlet in the session, shows
' the detail lines of a selected record, and saves the records whose confirm boxes are ticked. On
' first load it stores the hospital's decimal rounding count in a hidden field and binds the
' master repeater. A startup script then clicks the first row's view button, so that row's details
' load on the next postback. Saving gathers the checked rows' serial numbers, sends them with the
' session user code, and rebinds the list when the save succeeds.
Imports System
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class Theatre_MedicineAcceptance
    Inherits System.Web.UI.Page
    Dim _genFun As New GenFunction
    Dim _TheaterBll As New Cylaza.Mediware.CAS.Domain.TheaterBLL
    ''' <summary>
    ''' Set only on first load, because a new page instance is created for each request; on
    ''' postbacks this stays 0 and the value carried across requests is the one in hdndecimalcount.
    ''' </summary>
    Dim decimalcount As Integer

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _genFun.CheckSession()
        If Not Page.IsPostBack Then
            decimalcount = _TheaterBll.GetDecimalRoundHospital(CStr(Session("HoCode")))
            hdndecimalcount.Value = CStr(decimalcount)
            FillRepeater()
        End If
    End Sub

    Private Sub FillRepeater()
        Dim dt As New DataTable
        Try
            ' With no outlet in the session, a warning is shown and neither repeater is bound.
            If Session("OutletCode") <> Nothing Then
                dt = _TheaterBll.GetMedicineAcceptanceorDeliveryMaster("A"c, CStr(Session("OutletCode")))

                If dt.Rows.Count > 0 Then
                    RptMedAcept.DataSource = dt
                    RptMedAcept.DataBind()
                    ' The script targets the client id of the first item's view button (index 0),
                    ' which exists only when at least one row is bound.
                    _genFun.RunScript(Me, "$('#RptMedAcept_btnViewDetails_0').click();", True)
                Else
                    ' Both repeaters are cleared, so details from an earlier selection do not stay
                    ' on screen when the list is empty.
                    RptMedAcept.DataSource = New DataTable
                    RptMedAcept.DataBind()
                    rptMedDetails.DataSource = New DataTable
                    rptMedDetails.DataBind()
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','Select Outlet');", True)
            End If
        Catch ex As Exception
            ' The log gets the method name, the message and the raw URL, while the user sees only
            ' a generic error.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to load medicine acceptance  ');", True)
        End Try
    End Sub

    Protected Sub RptMedAcept_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptMedAcept.ItemCommand
        Dim citem As RepeaterItem
        ' Every row's inline style is cleared first, so only the clicked row keeps the highlight;
        ' this happens for any command, not only View.
        For Each citem In RptMedAcept.Items

            Dim clicktr = DirectCast(citem.FindControl("TrRow"), System.Web.UI.HtmlControls.HtmlTableRow)

            clicktr.Style.Clear()
        Next
        If e.CommandName = "View" Then
            ' CommandArgument carries the record's serial number, which is the key for the detail
            ' lookup.
            FillMedicineAcceptanceDetails(CStr(e.CommandArgument))

            Dim clicktr = DirectCast(e.Item.FindControl("TrRow"), System.Web.UI.HtmlControls.HtmlTableRow)
            clicktr.Style.Add("background-color", "#8c8c8c")
            clicktr.Style.Add("font-weight", "bold")
            clicktr.Style.Add("color", "white")
        End If
    End Sub

    Private Sub FillMedicineAcceptanceDetails(BmcSlno As String)
        Dim dtDetail As DataTable = _TheaterBll.GetMedicineAcceptanceDetails(BmcSlno)
        rptMedDetails.DataSource = dtDetail
        rptMedDetails.DataBind()
    End Sub

    Protected Sub btnSave_ServerClick(sender As Object, e As System.EventArgs) Handles btnSave.ServerClick
        Try
            btnSave.Disabled = True
            Dim drSlnos As New List(Of String)

            For Each item As RepeaterItem In RptMedAcept.Items
                Dim chkConfirm As HtmlInputCheckBox = DirectCast(item.FindControl("ChkConfirm"), HtmlInputCheckBox)

                If chkConfirm.Checked = True Then
                    Dim hidDrSlno As HtmlInputHidden = DirectCast(item.FindControl("hidDrSlno"), HtmlInputHidden)
                    ' Values are trimmed but not de-duplicated before they are sent to the save
                    ' call.
                    drSlnos.Add(hidDrSlno.Value.Trim)
                End If
            Next
            If drSlnos.Count > 0 Then
                Dim Confirm As Boolean = _TheaterBll.SaveMedicineAcceptence(drSlnos, CStr(Session("UserCode")))
                If Confirm = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Data saved successfully ');", True)
                    FillRepeater()
                    ' hdnFocus holds a CSS selector for the element to focus after the postback:
                    ' here the input tied to the table by aria-controls, and the first row's
                    ' checkbox when nothing was ticked.
                    hdnFocus.Value = "input[aria-controls='tblMedAcept']"
                Else
                    _genFun.RunScript(Me, "ShowError('Error','Error on save ');", True)
                    hdnFocus.Value = "input[aria-controls='tblMedAcept']"
                End If
            Else
                _genFun.RunScript(Me, "ShowError('Warning','No item found for save  ');", True)
                hdnFocus.Value = "#RptMedAcept_ChkConfirm_0"
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFun.RunScript(Me, "ShowError('Error','Failed to save medicine acceptance  ');", True)
        Finally
            ' The Finally block re-enables the button on every path, including after a logged
            ' exception.
            btnSave.Disabled = False
        End Try
    End Sub
End Class
