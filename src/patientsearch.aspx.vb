Imports Cylaza.Mediware.CAS.Domain
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports Cylaza.Mediware.CAS.Core
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

''' <summary>
''' Search page for patient records: the filled-in inputs become one condition string for
''' PatientBLL.GetPatientListFD, and the result is bound to two grids that are kept on the same
''' page. Checkbox-driven column choices, export to an Excel download, and a rights-based editing
''' column sit on top of that search. Client-side panels are switched through registered script
''' blocks, because results arrive inside an update panel.
''' </summary>
Public Class FrontDesk_PatientSearch
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManger1 As System.Web.UI.ScriptManager
    Protected WithEvents UpdateProgess1 As System.Web.UI.UpdateProgress
    Protected WithEvents hidHeight As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPatientEditing As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtPatientID As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRegdate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRegTodate As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPatientName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPhone As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbSalutation As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtAddress As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtMobile As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtNationalID As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtNationality As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEmail As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtEmployeeID As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents cmbOrganization As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents cmbRegion As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents cmbReligion As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents cmbOccupation As System.Web.UI.HtmlControls.HtmlSelect
    Protected WithEvents txtSearchGender As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtRelative As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnfrom As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidUAE As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnhocode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidShowKioskReg As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnPatientSearch As System.Web.UI.WebControls.Button
    Protected WithEvents btnClear As System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents PatientSearch As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnAccntCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents grdPatients As System.Web.UI.WebControls.GridView
    Protected WithEvents SearchListDiv As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnClose As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Each pt* checkbox (and chkGuardian, Chkhospital) is paired in btnOK_ServerClick with a fixed
    ''' grdPatients column index, so reordering columns in the markup means updating those indexes
    ''' here too.
    ''' </summary>
    Protected WithEvents ptId As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptName As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptGender As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptDbo As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptAdd As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptPh As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptMob As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptEmail As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptEid As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptBg As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptOcu As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptRelg As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptReg As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptLasdoc As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptLocAdd As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptNat As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptnaid As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptOrg As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents ptmessage As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents chkGuardian As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents Chkhospital As System.Web.UI.HtmlControls.HtmlInputCheckBox
    Protected WithEvents btnOK As System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents btndivok As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents grddummypsearch As System.Web.UI.WebControls.GridView
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents btnViewColumn As System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents btnExportExcel As System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents btnDiv As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents divdemmy As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents frmPatientSearch As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' One helper instance is shared by every handler on this page for the session check, the
    ''' script registration and the exception log.
    ''' </summary>
    Dim _genFunction As New GenFunction

    ''' <summary>
    ''' Runs a fresh search and then puts the column layout back to its default, so a column set
    ''' chosen earlier through btnOK does not carry over to a new search.
    ''' </summary>
    Protected Sub btnPatientSearch_Click(sender As Object, e As EventArgs) Handles btnPatientSearch.Click
        Try
            'Search Patients
            grdPatients.PageIndex = 0
            grddummypsearch.PageIndex = 0
            ShowMessage("")
            SearchPatient()
            ' These defaults match the columns turned on just below (ptId to column 1 up to ptNat
            ' to column 9, ptLasdoc to 17, ptmessage to 21, Chkhospital to 25), so the
            ' column-picker dialog opens showing what the grid actually shows.
            ptId.Checked = True
            ptName.Checked = True
            ptGender.Checked = True
            ptDbo.Checked = True
            ptAdd.Checked = True
            ptPh.Checked = True
            ptMob.Checked = True
            ptEmail.Checked = True
            ptNat.Checked = True
            ptLasdoc.Checked = True
            ptmessage.Checked = True
            Chkhospital.Checked = True

            grdPatients.Columns(1).Visible = True
            grdPatients.Columns(2).Visible = True
            grdPatients.Columns(3).Visible = True
            grdPatients.Columns(4).Visible = True
            grdPatients.Columns(5).Visible = True
            grdPatients.Columns(6).Visible = True
            grdPatients.Columns(7).Visible = True
            grdPatients.Columns(8).Visible = True
            grdPatients.Columns(9).Visible = True
            grdPatients.Columns(17).Visible = True
            grdPatients.Columns(21).Visible = True
            grdPatients.Columns(25).Visible = True

            ' This block has to come after the defaults above. Columns 17 and 21 were just made
            ' visible, and for the BLsearch caller they must end up hidden again together with the
            ' rest of 17 to 24.
            If Request("From") = "BLsearch" Then
                btnViewColumn.Visible = False
                btnExportExcel.Visible = False
                For i As Integer = 17 To 24
                    grdPatients.Columns(i).Visible = False
                Next
            End If

        Catch ex As Exception
            ' The exception is logged and swallowed, so the user gets no error message from this
            ' handler itself; SearchPatient reports its own failures.
            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Sends a jQuery snippet that fills #divMessage. An empty message clears the box and hides it,
    ''' and any other message shows it; with bAutoHide it fades out after 6000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');"
            sScript = sScript & "$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If

        ' The key joins a second-resolution timestamp with a random fraction. ScriptManager skips
        ' a block whose type and key are already registered, so two messages in the same second
        ' need different keys.
        ScriptManager.RegisterClientScriptBlock(Me.Page, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(500)), sScript, True)
    End Sub

    ''' <summary>
    ''' Builds the condition text, runs the query, and updates the grids and client panels. The
    ''' search click, paging, the column-picker OK and the export all call it, so each of them
    ''' re-queries from the current input values rather than from a cached table.
    ''' </summary>
    Private Sub SearchPatient()
        Dim ptbll As New PatientBLL
        Dim emr As New SettingsBLL

        Dim hspsettingsdto As New HospitalSettingsDto
        Dim criteria As String = ""
        Dim dt As New DataTable

        Try


            ' The settings are read first because the Photo column added later needs WebImagePath.
            hspsettingsdto = emr.GetHospitalSettings
            If txtPatientID.Value.Trim.Length > 0 Then
                ' The entered number is normalized by PatientNumberConvert and written back to the
                ' server control and, through a JavaScript-encoded script, to the browser input,
                ' so the user sees the value that was actually searched.
                txtPatientID.Value = ptbll.PatientNumberConvert(txtPatientID.Value.Trim)
                RunScript("$('#txtPatientID').val('" & HttpUtility.JavaScriptStringEncode(txtPatientID.Value) & "')")
                ' Patient number is the only exact-match text field. Quotes are doubled here so
                ' they stay literal, while the other free-text fields below remove quotes
                ' altogether: O'Neil becomes ONEIL before it goes into LIKE '%ONEIL%'.
                criteria = " A.PT_NO= '" & txtPatientID.Value.Trim.Replace("'", "''") & "' AND "

            End If
            If txtPatientName.Value.Trim.Length > 0 Then
                ' Name matching ignores case and outer spaces on both sides and matches any
                ' substring, so SMI finds SMITH and ASMITA.
                criteria = criteria & " upper(trim(A.PTC_PTNAME)) LIKE '%" & txtPatientName.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            If txtRegdate.Value <> "" Then
                ' to_date with dd/MM/yyyy gives midnight of the from-day, and the upper bound is
                ' 23:59:59 of the to-day, so the whole last day is included. With no to-date, the
                ' range covers just the from-day, from 00:00:00 through 23:59:59.
                criteria = criteria & " A.PTD_DATE between to_date('" & txtRegdate.Value.Replace("'", "''") & "','dd/MM/yyyy')  "
                If txtRegTodate.Value <> "" Then
                    criteria = criteria & " AND to_date('" & txtRegTodate.Value.Replace("'", "''") & " 23:59:59','dd/MM/yyyy hh24:mi:ss') and "
                Else
                    criteria = criteria & " AND to_date('" & txtRegdate.Value.Replace("'", "''") & " 23:59:59','dd/MM/yyyy hh24:mi:ss') and "
                End If
            End If
            If txtSearchGender.Value.Trim.Length > 0 Then
                ' Gender is matched as a substring too, so entering MALE also matches a stored
                ' FEMALE.
                criteria = criteria & " upper(trim(A.PTC_SEX)) LIKE '%" & txtSearchGender.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            If txtPhone.Value.Trim.Length > 0 Then
                criteria = criteria & " A.PTC_LOPHONE LIKE '%" & txtPhone.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            ' SelectedIndex > 0 is the check that matters. The placeholder inserted at index 0 in
            ' Page_Load has its text as its value, so its Value is not empty and the length test
            ' alone would let it through.
            If cmbSalutation.Value.Trim.Length > 0 AndAlso cmbSalutation.SelectedIndex > 0 Then
                criteria = criteria & " A.SA_CODE = '" & cmbSalutation.Value.Trim.Replace("'", "''") & "' AND "
            End If
            If txtAddress.Value.Trim.Length > 0 Then
                ' The eight address parts are joined with no separator before matching, so one
                ' typed fragment can match text that runs across the end of one part and the start
                ' of the next.
                criteria = criteria & " upper(trim(A.PTC_PRADD1 || A.PTC_PRADD2 || A.PTC_PRADD3 || A.PTC_PRADD4|| A.PTC_LOADD1 || A.PTC_LOADD2 || A.PTC_LOADD3 || A.PTC_LOADD4)) LIKE '%" & txtAddress.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            If txtMobile.Value.Trim.Length > 0 Then
                criteria = criteria & " A.PTC_MOBILE LIKE '%" & txtMobile.Value.Trim.Replace("'", "") & "%' AND "
            End If
            If txtNationalID.Value.Trim.Length > 0 Then
                criteria = criteria & " A.PTC_CIVILCARDNO LIKE '%" & txtNationalID.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            If txtNationality.Value.Trim.Length > 0 Then
                criteria = criteria & "  A.PTC_NATIONALITY LIKE '%" & txtNationality.Value.Trim.ToUpper.Replace("'", "") & "%' AND "
            End If
            If txtEmail.Value.Trim.Length > 0 Then
                ' Email is lower-cased on both sides, so the match ignores case.
                criteria = criteria & " LOWER(A.PTC_EMAIL) LIKE '%" & txtEmail.Value.Trim.ToLower.Replace("'", "") & "%' AND "
            End If
            If txtEmployeeID.Value.Trim.Length > 0 Then
                criteria = criteria & " A.PTC_EMPID LIKE '%" & txtEmployeeID.Value.Trim.Replace("'", "") & "%' AND "
            End If
            If cmbOrganization.Value.Trim.Length > 0 And cmbOrganization.SelectedIndex > 0 Then
                criteria = criteria & "  A.OR_CODE = '" & cmbOrganization.Value.Trim.Replace("'", "''") & "' AND "
            End If
            If cmbRegion.Value.Trim.Length > 0 And cmbRegion.SelectedIndex > 0 Then
                criteria = criteria & "  A.RG_CODE = '" & cmbRegion.Value.Trim.Replace("'", "''") & "' AND "
            End If
            If cmbReligion.Value.Trim.Length > 0 And cmbReligion.SelectedIndex > 0 Then
                criteria = criteria & " A.RL_CODE = '" & cmbReligion.Value.Trim.Replace("'", "''") & "' AND "
            End If

            If cmbOccupation.Value.Trim.Length > 0 And cmbOccupation.SelectedIndex > 0 Then
                criteria = criteria & " A.OC_CODE = '" & cmbOccupation.Value.Trim.Replace("'", "''") & "' AND "
            End If
            If txtRelative.Value.Trim.Length > 0 Then
                ' Relationship is the last clause and adds no trailing AND. Every clause above
                ' ends with AND, and the date range ends with a lowercase and.
                criteria = criteria & " A.PTC_RELATION LIKE '%" & txtRelative.Value.Trim.Replace("'", "") & "%'  "
            End If

            ' Only the dangling connector is removed. For example, " A.PT_NO= '123' AND " trims to
            ' "A.PT_NO= '123' AND", and cutting the last 4 characters leaves "A.PT_NO= '123'".
            ' ToUpper lets the lowercase "and" from the date clause match as well.
            criteria = criteria.Trim
            If Right(criteria.ToUpper, 4) = " AND" Then
                criteria = criteria.Substring(0, criteria.Length - 4)
            ElseIf Right(criteria.ToUpper, 3) = " OR" Then
                criteria = criteria.Substring(0, criteria.Length - 3)
            End If

            ' An empty condition never reaches GetPatientListFD. The grids are cleared and the
            ' user is warned instead, so a blank form cannot list every patient.
            If criteria.Trim.Length = 0 Then
                btnDiv.Visible = False
                txtPatientID.Focus()
                _genFunction.RunScript(Me, "ShowError('Warning','Please enter at least one criteria ');", False)
                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                grddummypsearch.DataSource = Nothing
                grddummypsearch.DataBind()
                Exit Sub
            End If


            ' A Nothing result and an empty table get the same handling. Both grids are emptied,
            ' the search form comes back, the results list is hidden, Clear is enabled again, and
            ' checkselect is called on the client.
            dt = ptbll.GetPatientListFD(criteria)
            If IsNothing(dt) Then


                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                grddummypsearch.DataSource = Nothing
                grddummypsearch.DataBind()
                btnDiv.Visible = False
                _genFunction.RunScript(Me, "$('#PatientSearch').show();$('#ColumnDiv').hide();", True)
                _genFunction.RunScript(Me, "$('#SearchListDiv').hide();$('#btnClear').removeAttr('disabled');", True)
                _genFunction.RunScript(Me, "ShowError('Warning','No patient found in given criteria');", False)
                _genFunction.RunScript(Me, "checkselect();", True)
                Exit Sub

            End If

            Dim column1 As New DataColumn()
            If dt.Rows.Count = 0 Then
                column1.ColumnName = "Photo"
                grdPatients.DataSource = Nothing
                grdPatients.DataBind()
                grddummypsearch.DataSource = Nothing
                grddummypsearch.DataBind()
                btnDiv.Visible = False
                _genFunction.RunScript(Me, "$('#PatientSearch').show();$('#ColumnDiv').hide();", True)
                _genFunction.RunScript(Me, "$('#SearchListDiv').hide();$('#btnClear').removeAttr('disabled');", True)
                _genFunction.RunScript(Me, "ShowError('Warning','No patient found in given criteria');", False)
                _genFunction.RunScript(Me, "checkselect();", True)

            Else
                ' For the chartissue caller, only rows whose PTC_MHCODE equals the HoCode captured
                ' in Page_Load are kept. Clone copies only the schema, and each row is copied
                ' through ItemArray because a DataRow cannot belong to two tables.
                If hdnfrom.Value = "chartissue" Then
                    Dim dt1 As New DataTable
                    dt1 = dt.Clone
                    Dim newrow As DataRow
                    Dim drow() As DataRow
                    drow = dt.Select("[PTC_MHCODE]='" & hdnhocode.Value.Replace("'", "''") & "'")

                    For i As Integer = 0 To drow.Length - 1
                        newrow = dt1.NewRow
                        newrow.ItemArray = drow(i).ItemArray
                        dt1.Rows.Add(newrow)


                    Next
                    dt = dt1.Copy

                End If
                ' The column is added after the rows are filled, so its DefaultValue is applied to
                ' every existing row, and each patient row carries the same photo folder path.
                column1.ColumnName = "Photo"
                column1.DefaultValue = hspsettingsdto.WebImagePath & "\PatientPhoto\"


                dt.Columns.Add(column1)
                ' Val reads the leading number from the client-written height field. A value such
                ' as 15 sets 15 rows per page, while an empty or non-numeric value gives 0 and
                ' leaves the page size from the markup unchanged.
                If Val(hidHeight.Value) > 1 Then
                    grdPatients.PageSize = Val(hidHeight.Value)

                End If
                grdPatients.DataSource = dt
                grdPatients.DataBind()

                ' Column 22 is shown only when the first row of Getauthright has opc_newregtype
                ' equal to U. With no rows, or any other value, its visibility is left as it was.
                Dim dtAuth As New DataTable
                Dim obj As New RegistrationBLL
                dtAuth = obj.Getauthright

                If dtAuth.Rows.Count > 0 Then
                    If dtAuth.Rows(0)("opc_newregtype").ToString = "U" Then
                        If grdPatients.Columns.Count > 0 Then
                            grdPatients.Columns(22).Visible = True
                        End If

                    End If
                End If
                ' The second grid is bound to the same table; its page index is always set
                ' alongside grdPatients.
                grddummypsearch.DataSource = dt
                grddummypsearch.DataBind()
                btnDiv.Visible = True

                ' On success the client swaps the search form for the results view and disables
                ' Clear, which the empty-result path enables again.
                _genFunction.RunScript(Me, "$('#PatientSearch').hide();$('#divdemmy').show(); $('#imgViewSearch').show();", True)

                _genFunction.RunScript(Me, "$('#SearchListDiv').show(); $('#btnClear').attr('disabled',true);", True)


            End If


        Catch ex As Exception
            ' The log records the method name and raw URL, and the user gets a generic error. The
            ' Finally block then disposes the table on both the success and failure paths, after
            ' binding has already happened.
            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _genFunction.RunScript(Me, "ShowError('Error','Failed to search patients.');", False)
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Local counterpart of GenFunction.RunScript. By default the script is registered to run as
    ''' soon as the block executes; with addScriptTag it is wrapped so that it waits for jQuery's
    ''' document-ready.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me.Page, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    ''' <summary>
    ''' Empties both grids and resets every filter input. The drop-downs go back to index 0, which
    ''' is the placeholder, so the next search ignores them.
    ''' </summary>
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        grdPatients.DataSource = Nothing
        grdPatients.DataBind()
        grddummypsearch.DataSource = Nothing
        grddummypsearch.DataBind()
        txtPatientID.Value = ""
        txtPatientName.Value = ""
        txtMobile.Value = ""
        txtAddress.Value = ""
        txtEmail.Value = ""
        txtNationality.Value = ""
        txtNationalID.Value = ""
        txtPhone.Value = ""
        txtSearchGender.Value = ""
        txtEmployeeID.Value = ""
        cmbSalutation.SelectedIndex = 0
        cmbOccupation.SelectedIndex = 0
        cmbOrganization.SelectedIndex = 0
        cmbRegion.SelectedIndex = 0
        cmbReligion.SelectedIndex = 0
        txtRelative.Value = ""
        ' Request keys ignore case, so "from" here reads the same parameter that Page_Load reads.
        ' The registration caller gets today's date in both date boxes again, matching its first
        ' load.
        If Request("from") = "registration" Then
            txtRegdate.Value = Date.Now.ToString("dd/MM/yyyy")
            txtRegTodate.Value = Date.Now.ToString("dd/MM/yyyy")
        Else
            txtRegdate.Value = ""
            txtRegTodate.Value = ""
        End If

        txtPatientID.Focus()
        RunScript(" $('#DivPatInfo').fadeOut(1000);")
        RunScript(" $('#divdemmy').hide();")
    End Sub

    ''' <summary>
    ''' Runs before any click handler on each request. The drop-downs are filled only on the first
    ''' load, while the rights-based and BLsearch column settings are applied on every request, and
    ''' a click handler that runs afterwards can override them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' The session check comes first, so nothing else on the page runs before it.
            _genFunction.CheckSession()

            If Not IsPostBack Then
                _genFunction.RunScript(Me, "$('#imgViewSearch').hide();", True)
                Dim salBLL As New SalutationBLL
                Dim dtSalutations As DataTable
                Dim emr As New SettingsBLL
                Dim dtOrganisations As DataTable
                Dim dtOccupations As DataTable
                Dim dtRegions As DataTable
                Dim dtReligions As DataTable

                Dim objbll As New PatientHistoryBLL
                dtSalutations = salBLL.RetrieveAsDt()
                cmbSalutation.DataSource = dtSalutations
                cmbSalutation.DataTextField = "SaAlias"
                cmbSalutation.DataValueField = "SaCode"
                cmbSalutation.DataBind()
                ' Insert with a plain string creates an item whose text and value are both the
                ' placeholder string, at index 0; SearchPatient relies on that position to skip
                ' it.
                cmbSalutation.Items.Insert(0, "Select a Salutation")
                dtOrganisations = emr.GetOrganisation("")
                cmbOrganization.DataSource = dtOrganisations
                cmbOrganization.DataTextField = "Organisation"
                cmbOrganization.DataValueField = "OrganisationCode"
                cmbOrganization.DataBind()
                cmbOrganization.Items.Insert(0, "Select an Organisation")

                dtOccupations = objbll.GetOccupations("")
                cmbOccupation.DataSource = dtOccupations
                cmbOccupation.DataTextField = "OccupationName"
                cmbOccupation.DataValueField = "OccupationCode"
                cmbOccupation.DataBind()
                cmbOccupation.Items.Insert(0, "Select an Occupation")

                dtRegions = emr.GetRegion("", "T")
                cmbRegion.DataSource = dtRegions
                cmbRegion.DataTextField = "RGC_DESC"
                cmbRegion.DataValueField = "RG_CODE"
                cmbRegion.DataBind()
                cmbRegion.Items.Insert(0, "Select a Region")

                dtReligions = emr.GetReligion("", "T", "")
                cmbReligion.DataSource = dtReligions
                cmbReligion.DataTextField = "RELIGION"
                cmbReligion.DataValueField = "RELIGIONCODE"
                cmbReligion.DataBind()
                cmbReligion.Items.Insert(0, "Select a Religion")
                ' The listed callers are recorded the same way, and only when HoCode is present.
                ' hdnfrom and hdnhocode keep these values across postbacks, and SearchPatient
                ' reads hdnfrom when it filters for chartissue.
                If Request("from") = "advance" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                End If
                If Request("from") = "chartissue" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                End If
                If Request("from") = "visitregsearch" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                End If
                If Request("from") = "registration" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                    ' The registration and CARegistration callers start with today as both the
                    ' from-date and the to-date, so the form already holds one criterion and a
                    ' search with nothing else typed lists today's registrations.
                    txtRegdate.Value = Date.Now.ToString("dd/MM/yyyy")
                    txtRegTodate.Value = Date.Now.ToString("dd/MM/yyyy")

                End If
                If Request("from") = "CARegistration" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                    txtRegdate.Value = Date.Now.ToString("dd/MM/yyyy")
                    txtRegTodate.Value = Date.Now.ToString("dd/MM/yyyy")
                End If

                If Request("from") = "consolsearch" And Request("HoCode") <> "" Then
                    hdnfrom.Value = Request("from")
                    hdnhocode.Value = Request("HoCode")
                End If

                txtPatientID.Focus()

                ' The kiosk flag comes from the first row of registration details; if there are no
                ' rows, the hidden field keeps its empty value.
                Dim dt As DataTable
                dt = New RegistrationBLL().GetPatientRegistrationDetails()
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    hidShowKioskReg.Value = dt.Rows(0)("SHOWKIOSKREG").ToString
                End If
            End If

            LoadRights()
            If Request("From") = "BLsearch" Then
                btnViewColumn.Visible = False
                btnExportExcel.Visible = False
                For i As Integer = 17 To 24
                    grdPatients.Columns(i).Visible = False
                Next
            End If

        Catch ex As Exception
            _genFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Both grids move to the new page together, and the full search is run again from the posted
    ''' inputs, because the result table is not kept between requests.
    ''' </summary>
    Protected Sub grdPatients_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles grdPatients.PageIndexChanging
        grdPatients.PageIndex = e.NewPageIndex
        grddummypsearch.PageIndex = e.NewPageIndex
        SearchPatient()
    End Sub

    ''' <summary>
    ''' Applies the picker's choices to the fixed column indexes and then searches again so the grid
    ''' is rebound with the new layout. Column 20 is left to LoadRights and column 22 to the
    ''' authorization check, and columns 23 and 24 are not driven by any checkbox.
    ''' </summary>
    Protected Sub btnOK_ServerClick(sender As Object, e As EventArgs) Handles btnOK.ServerClick
        Dim fn As New GenFunction
        Try

            If ptId.Checked = True Then
                grdPatients.Columns(1).Visible = True
            Else
                grdPatients.Columns(1).Visible = False
            End If
            If ptName.Checked = True Then
                grdPatients.Columns(2).Visible = True
            Else
                grdPatients.Columns(2).Visible = False
            End If
            If ptGender.Checked = True Then
                grdPatients.Columns(3).Visible = True
            Else
                grdPatients.Columns(3).Visible = False
            End If
            If ptDbo.Checked = True Then
                grdPatients.Columns(4).Visible = True
            Else
                grdPatients.Columns(4).Visible = False
            End If
            If ptAdd.Checked = True Then
                grdPatients.Columns(5).Visible = True
            Else
                grdPatients.Columns(5).Visible = False
            End If
            If ptPh.Checked = True Then
                grdPatients.Columns(6).Visible = True
            Else
                grdPatients.Columns(6).Visible = False
            End If
            If ptMob.Checked = True Then
                grdPatients.Columns(7).Visible = True
            Else
                grdPatients.Columns(7).Visible = False
            End If
            If ptEmail.Checked = True Then
                grdPatients.Columns(8).Visible = True
            Else
                grdPatients.Columns(8).Visible = False
            End If
            If ptNat.Checked = True Then
                grdPatients.Columns(9).Visible = True
            Else
                grdPatients.Columns(9).Visible = False
            End If
            If ptnaid.Checked = True Then
                grdPatients.Columns(10).Visible = True
            Else
                grdPatients.Columns(10).Visible = False
            End If
            If ptLocAdd.Checked = True Then
                grdPatients.Columns(11).Visible = True
            Else
                grdPatients.Columns(11).Visible = False
            End If
            If ptEid.Checked = True Then
                grdPatients.Columns(12).Visible = True
            Else
                grdPatients.Columns(12).Visible = False
            End If
            If ptBg.Checked = True Then
                grdPatients.Columns(13).Visible = True
            Else
                grdPatients.Columns(13).Visible = False
            End If
            If ptOcu.Checked = True Then
                grdPatients.Columns(14).Visible = True
            Else
                grdPatients.Columns(14).Visible = False
            End If
            If ptRelg.Checked = True Then
                grdPatients.Columns(15).Visible = True
            Else
                grdPatients.Columns(15).Visible = False
            End If
            If ptReg.Checked = True Then
                grdPatients.Columns(16).Visible = True
            Else
                grdPatients.Columns(16).Visible = False
            End If
            If ptLasdoc.Checked = True Then
                grdPatients.Columns(17).Visible = True
            Else
                grdPatients.Columns(17).Visible = False
            End If
            If ptOrg.Checked = True Then
                grdPatients.Columns(18).Visible = True
            Else
                grdPatients.Columns(18).Visible = False
            End If
            If chkGuardian.Checked = True Then
                grdPatients.Columns(19).Visible = True
            Else
                grdPatients.Columns(19).Visible = False
            End If
            If ptmessage.Checked = True Then
                grdPatients.Columns(21).Visible = True
            Else
                grdPatients.Columns(21).Visible = False
            End If
            If Chkhospital.Checked = True Then
                grdPatients.Columns(25).Visible = True
            Else
                grdPatients.Columns(25).Visible = False
            End If


            ShowMessage("")
            SearchPatient()
        Catch ex As Exception
            fn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' A failure here leaves the page for an error form, with the message passed in the
            ' query string.
            Response.Redirect("ErrorForm.aspx?Message=Failed to Show Columns.")
        End Try

    End Sub

    ''' <summary>
    ''' Streams the grid as an HTML table under an Excel content type, so the browser downloads it
    ''' as PatientSearchResult.xls.
    ''' </summary>
    Protected Sub btnExportExcel_ServerClick(sender As Object, e As EventArgs) Handles btnExportExcel.ServerClick
        Dim fn As New GenFunction
        Try
            Response.Clear()
            Response.Buffer = True
            Response.AddHeader("content-disposition", "attachment;filename=PatientSearchResult.xls")
            Response.Charset = ""
            Response.ContentType = "application/vnd.ms-excel"

            Dim sw As New StringWriter()
            Dim hw As New HtmlTextWriter(sw)
            ' Paging is turned off before the search so the rendered grid contains every matching
            ' row, not just the current page.
            grdPatients.AllowPaging = False
            SearchPatient()

            ' Columns 20 to 23 are hidden only in the rendered copy, and they are left out of the
            ' exported file.
            grdPatients.Columns(20).Visible = False
            grdPatients.Columns(21).Visible = False
            grdPatients.Columns(22).Visible = False
            grdPatients.Columns(23).Visible = False
            ' Rendering the grid outside the form depends on the empty VerifyRenderingInServerForm
            ' override below. Response.End then stops the page so no other markup is appended to
            ' the file.
            grdPatients.RenderControl(hw)

            'statement to display sw data
            Response.Output.Write(sw.ToString())

            'call end of response
            Response.Flush()
            Response.End()

        Catch ex As Exception
            fn.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Left empty so that RenderControl in the export does not throw for a server control rendered
    ''' outside its form.
    ''' </summary>
    Public Overrides Sub VerifyRenderingInServerForm(ByVal control As Control)

    End Sub

    ''' <summary>
    ''' Hides column 20 first and shows it again only if the user's menu data contains
    ''' ALLOW_PATIENT_EDITING, which also sets hidPatientEditing to Y for client script. The column
    ''' and the flag are driven by the same check; Page_Load calls this on every request.
    ''' </summary>
    Private Sub LoadRights()
        Dim bllmenu As New MenuBLL
        Dim dtpar As New DataTable
        grdPatients.Columns(20).Visible = False
        dtpar = bllmenu.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "S", "")
        If dtpar.Rows.Count > 0 Then
            For i As Integer = 0 To dtpar.Rows.Count - 1
                If dtpar.Rows(i)("CMENU_UNIQUEID").ToString = "ALLOW_PATIENT_EDITING" Then
                    hidPatientEditing.Value = "Y"
                    grdPatients.Columns(20).Visible = True
                End If
            Next
        End If
    End Sub

End Class
