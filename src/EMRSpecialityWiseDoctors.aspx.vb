' Web page for assigning doctors to a speciality and naming one of them head of department.
' btnShow_Click loads the speciality's doctors into a repeater and fills the head's details from
' the first row that has a MainDoCName. rptDeptHeadDetails_ItemDataBound pre-ticks some rows as
' they bind. btSave_Click validates the head and email, gathers the ticked rows, then deletes and
' re-saves the assignments through DoctorBLL. The hidden inputs carry codes between postbacks,
' btnCancel_ServerClick clears them, and all client feedback goes through RunScript.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Text.RegularExpressions
Imports System.Reflection

Public Class EMR_EMRSpecialityWiseDoctors
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents updateProgress1 As Global.System.Web.UI.UpdateProgress
    Protected WithEvents lblTitle As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtDepartment As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidDepartment As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtregno As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidregno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtspeciality As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Holds the speciality code. Both Show and Save read it, and Cancel clears it.
    ''' </summary>
    Protected WithEvents hidspeciality As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtEmail As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtheadofdepartment As Global.System.Web.UI.HtmlControls.HtmlInputText
    ''' <summary>
    ''' Holds the head's DO_CODE. Save sends it as objDto.DoCode.
    ''' </summary>
    Protected WithEvents hidheaddepartment As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEmail As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidmobile As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidDocQual As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtMobile As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents rptDeptHeadDetails As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents btShow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents SpFavMsg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents SpSaveFavMsg As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btSave As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancel As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents ScriptManager2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents DocMedFavForm As Global.System.Web.UI.HtmlControls.HtmlForm

    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btShow.Click
        Try
            Dim objDoctorBLL As New DoctorBLL
            Dim dtSpecialityDeptDoc As New DataTable
            ' The previous speciality's head is cleared, so it cannot be saved against this one.
            txtheadofdepartment.Value = ""
            hidheaddepartment.Value = ""
            txtregno.Value = ""
            txtEmail.Value = ""
            txtMobile.Value = ""
            ' The same table both feeds the repeater and supplies the head's details, so a failure
            ' here leaves the previous repeater rows in place.
            dtSpecialityDeptDoc = objDoctorBLL.EMR_GetDepartmentHead(hidspeciality.Value, "")
            If (dtSpecialityDeptDoc.Rows.Count > 0) Then

                rptDeptHeadDetails.DataSource = dtSpecialityDeptDoc
                rptDeptHeadDetails.DataBind()
                ' CopyToDataTable throws on an empty row set, so the rows are counted before it is
                ' called.
                Dim filteredrows() As DataRow = dtSpecialityDeptDoc.Select("MainDoCName is not null")
                If (filteredrows.Length > 0) Then

                    ' Only the first matching row is used. If rows 1 and 3 both carry a
                    ' MainDoCName, row 1's doctor becomes the head shown.
                    dtSpecialityDeptDoc = dtSpecialityDeptDoc.Select("MainDoCName is not null", "").CopyToDataTable
                Else
                    ' With no named head, the boxes stay blank, so Save will refuse until a head
                    ' is picked.
                    dtSpecialityDeptDoc = New DataTable
                End If

                If dtSpecialityDeptDoc.Rows.Count > 0 Then
                    txtheadofdepartment.Value = CType(dtSpecialityDeptDoc.Rows(0)("MainDoCName"), String)
                    hidheaddepartment.Value = CType(dtSpecialityDeptDoc.Rows(0)("DO_CODE"), String)
                    ' These checks are needed because CType on DBNull throws. A null value leaves
                    ' the box empty.
                    If (Not IsDBNull(dtSpecialityDeptDoc.Rows(0)("DOC_REGNO"))) Then
                        txtregno.Value = CType(dtSpecialityDeptDoc.Rows(0)("DOC_REGNO"), String)
                    End If
                    If (Not IsDBNull(dtSpecialityDeptDoc.Rows(0)("DOC_EMAIL"))) Then
                        txtEmail.Value = CType(dtSpecialityDeptDoc.Rows(0)("DOC_EMAIL"), String)
                    End If
                    If (Not IsDBNull(dtSpecialityDeptDoc.Rows(0)("DOC_MOBILE"))) Then
                        txtMobile.Value = CType(dtSpecialityDeptDoc.Rows(0)("DOC_MOBILE"), String)
                    End If
                End If
            Else
                ' An empty result is still bound, which clears rows left over from an earlier
                ' speciality.
                rptDeptHeadDetails.DataSource = dtSpecialityDeptDoc
                rptDeptHeadDetails.DataBind()
            End If
            ' With addScriptTag True these run after the DOM is ready, after the new repeater
            ' markup exists.
            RunScript("scrolltbl();", True)
            RunScript("$('#txtEmail').focus();", True)
        Catch ex As Exception
            ' Errors are logged and swallowed, and the page renders with whatever was set before
            ' the failure.
            Dim objgen As New GenFunction()
            objgen.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSave.Click
        Dim lstDoctorDetails As New List(Of DoctorDto)
        Dim objDto As New DoctorDto
        Dim objDoctorBllSpeciality As New DoctorBLL
        Dim Flag As Integer = 0

        ' The head box is cleared on every Show, so this check fails until a head is filled again.
        If (txtheadofdepartment.Value = "") Then
            RunScript("ShowError('Warning','Please Select Head of Department');", True)
            txtheadofdepartment.Focus()
            RunScript("scrolltbl();", True)

            txtregno.Value = ""
            txtEmail.Value = ""
            txtMobile.Value = ""
            Exit Sub
        ElseIf (txtEmail.Value.Trim() <> "" AndAlso IsEmail(txtEmail.Value) = False) Then
            RunScript("ShowError('Warning','Not a Valid Email ID');", True)
            txtEmail.Focus()
            Exit Sub
        Else

            ' objDto describes the head. Phone, email and registration number come from the
            ' editable boxes, not from the loaded row.
            objDto.DoCode = hidheaddepartment.Value
            objDto.DepartmentCode = hidDepartment.Value
            objDto.DocQualification = hidDocQual.Value
            objDto.SpCode = hidspeciality.Value
            objDto.DocPhone = txtMobile.Value
            objDto.DocEmail = txtEmail.Value
            objDto.DocRegNo = txtregno.Value

            ' The ItemType check skips header and footer items, which have no doctor fields.
            For Each Item In rptDeptHeadDetails.Items
                Dim chkitem As HtmlInputCheckBox = Item.FindControl("chkSelectDoc")
                If (Item.ItemType = ListItemType.AlternatingItem) Or (Item.ItemType = ListItemType.Item) Then

                    Dim objdoctordto As New DoctorDto
                    If (chkitem.Checked) Then
                        Flag = 1

                        objdoctordto.DoCode = CType(Item.FindControl("hidDoCode"), HtmlInputHidden).Value
                        objdoctordto.DepartmentCode = hidDepartment.Value
                        objdoctordto.DocQualification = CType(Item.FindControl("hidDoctorQual"), HtmlInputHidden).Value
                        objdoctordto.SpCode = hidspeciality.Value
                        ' Rank is passed on as raw text, with no numeric check here.
                        objdoctordto.DocRank = CType(Item.FindControl("txtRank"), HtmlInputText).Value
                        lstDoctorDetails.Add(objdoctordto)
                    End If
                End If
            Next
            ' Flag stays 0 when no row is ticked, and nothing is deleted or saved.
            If Flag = 0 Then
                RunScript("ShowError('Warning','Please Select Doctors Under The Selected Speciality');", True)
                RunScript("scrolltbl();", True)
                Exit Sub
            Else
                ' Existing assignments are deleted before the save. If the save returns False, no
                ' message is shown and this handler does not restore the deleted rows.
                objDoctorBllSpeciality.DeleteDoctorUnderSpeciality(objDto, lstDoctorDetails)
                If objDoctorBllSpeciality.SaveDoctorUnderSpeciality(objDto, lstDoctorDetails) = True Then
                    RunScript("ShowSuccess();", True)
                    RunScript("scrolltbl();", True)
                    ' Clicking btnCancel in the browser posts back to btnCancel_ServerClick, which
                    ' resets the form after a successful save.
                    RunScript("$('#btnCancel').click();", True)
                End If
                Flag = 0
            End If

        End If
    End Sub

    ''' <summary>
    ''' RunScript registers a script block with ScriptManager so that it works in partial postbacks
    ''' too. The key is the current second plus a Rnd value, so several calls in one request get
    ''' distinct keys. Blocks registered with the same type and key are not emitted twice.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Only the hidden fields and the repeater are reset. The visible text inputs keep their
    ''' values.
    ''' </summary>
    Protected Sub btnCancel_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.ServerClick
        hidDepartment.Value = ""
        hidheaddepartment.Value = ""
        hidregno.Value = ""
        hidDocQual.Value = ""
        hidEmail.Value = ""
        hidspeciality.Value = ""
        rptDeptHeadDetails.DataSource = Nothing
        rptDeptHeadDetails.DataBind()
        txtDepartment.Focus()
    End Sub

    Public Function IsEmail(ByVal email As String) As Boolean
        ' Static keeps one compiled Regex per page instance instead of building it on every call.
        Static pattern As New Regex("^[_a-z0-9-]+(.[a-z0-9-]+)?@[a-z0-9-]+(\.[a-z0-9-]+)*(\.[a-z]{2,4})$", RegexOptions.IgnoreCase)
        Return pattern.IsMatch(email.Trim())
    End Function

    Protected Sub rptDeptHeadDetails_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles rptDeptHeadDetails.ItemDataBound
        ' Header and footer items have ItemIndex -1 and hold no doctor fields.
        If e.Item.ItemIndex >= 0 Then
            Dim hdnAstDocode As HtmlInputHidden = DirectCast(e.Item.FindControl("hdnAstDocode"), HtmlInputHidden)
            ' A row whose bound hdnAstDocode is non-empty starts ticked, so Save sends it again
            ' unless the user unticks it.
            If Not hdnAstDocode.Value = "" Then
                Dim chkSelectDoc As HtmlInputCheckBox = DirectCast(e.Item.FindControl("chkSelectDoc"), HtmlInputCheckBox)
                chkSelectDoc.Checked = True
            End If
        End If
    End Sub

End Class
