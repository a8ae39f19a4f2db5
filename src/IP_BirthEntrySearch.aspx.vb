Imports System
Imports System.Globalization
Imports System.Data
Imports System.Reflection.MethodBase
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer

Partial Public Class IP_BirthEntrySearch
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the latest search result; each request starts with a new empty table, so binding it
    ''' before a search clears the repeater.
    ''' </summary>
    Dim dt As New DataTable
    Private _ipAdmissionBLL As New IPAdmissionBLL
    Private _genFunc As New GenFunction

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not IsPostBack Then
            Dim startDate, endDate As Date

            ' The default range is the current month: in March, startDate is 1 March, AddMonths(1)
            ' gives 1 April, and AddDays(-1) gives 31 March.
            startDate = New Date(Now.Year, Now.Month, 1)
            endDate = startDate.AddMonths(1).AddDays(-1)

            txtSearchFromdate.Value = _genFunc.GetDateString(startDate, "dd/MM/yyyy")
            txtSearchToDate.Value = _genFunc.GetDateString(endDate, "dd/MM/yyyy")

            ' The first load searches right away with the default month range, so the list is
            ' filled before the user clicks Search.
            SearchBirthEntry()
            ' When the request's "From" value is "NS", the title and close button are hidden and
            ' the main block is pushed down instead.
            If Request("From") = "NS" Then
                titile.Visible = False
                DivRightCloseButton11.Visible = False
                dvMain.Style.Add("margin-top", "40px")

            End If

            _genFunc.RunScript(Me, "ShowdatePicker();", True)
        End If
    End Sub

    Protected Sub rptBirthSearch_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptBirthSearch.ItemDataBound

        ' Only data rows are reformatted, because header and footer rows have no lblbrddate label.
        If (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem) Then
            Dim strdate As String = CType(e.Item.FindControl("lblbrddate"), Label).Text
            Dim birthDate As Date
            _genFunc.ConvertToDate(strdate, birthDate, "dd/MM/yyyy")
            ' The date is written back as dd/MM/yyyy with the invariant culture, so the shown
            ' format does not depend on the server culture.
            CType(e.Item.FindControl("lblbrddate"), Label).Text = birthDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If

    End Sub

    Private Sub SearchBirthEntry()

        Try
            Dim StrFilter As String = ""
            Dim fromDate, toDate As Date

            ' Both dates are parsed before the checks below, and they are only compared once both
            ' fields are filled.
            If txtSearchFromdate.Value <> "" Then
                _genFunc.ConvertToDate(txtSearchFromdate.Value.Trim, fromDate, "dd/MM/yyyy")
            End If
            If txtSearchToDate.Value <> "" Then
                _genFunc.ConvertToDate(txtSearchToDate.Value.Trim, toDate, "dd/MM/yyyy")
            End If
            If txtSearchPatientID.Value.Trim() <> "" And txtSearchPatientID.Value.Trim().Length > 0 Then

                Dim objectPatientBLL As New PatientBLL

                ' The converted patient number is written back into the text box, so the user sees
                ' the value that was actually searched.
                txtSearchPatientID.Value = objectPatientBLL.PatientNumberConvert(txtSearchPatientID.Value.Trim())

                ' Apostrophes are doubled so the value stays inside its quoted literal, and every
                ' clause begins with AND so clauses can be chained.
                StrFilter = " AND BIRTHREGMAST.PT_NO =  '" + txtSearchPatientID.Value.Trim().Replace("'", "''") + "'   "
            End If
            If txtSearchPatientName.Value.Trim() <> "" And txtSearchPatientName.Value.Trim().Length > 0 Then
                ' Both sides are uppercased so the name matches in any case, anywhere in the
                ' stored name; apostrophes are removed here rather than doubled.
                StrFilter = StrFilter + " AND UPPER( BIRTHREGMAST.PTC_PTNAME)  LIKE '%" + txtSearchPatientName.Value.Trim().ToUpper().Replace("'", "") + "%'  "
            End If

            ' A range with only one end is refused before any query runs, and the repeater keeps
            ' whatever it already shows.
            If (txtSearchFromdate.Value <> "" And txtSearchToDate.Value = "") Then
                _genFunc.RunScript(Me, "ShowError('Warning' , 'Please enter To date');", True)
                _genFunc.RunScript(Me, "ShowdatePicker();", True)
                Return
            End If
            If (txtSearchFromdate.Value = "" And txtSearchToDate.Value <> "") Then
                _genFunc.RunScript(Me, "ShowError('Warning' , 'Please enter From date');", True)
                _genFunc.RunScript(Me, "ShowdatePicker();", True)
                Return
            End If

            If txtSearchFromdate.Value <> "" And txtSearchToDate.Value <> "" Then
                ' With From 10/03 and To 05/03, a warning appears and the empty dt is bound, which
                ' clears the list.
                If fromDate > toDate Then
                    _genFunc.RunScript(Me, "ShowError('Warning','From date cannot be greater than to date.');", False)
                    rptBirthSearch.DataSource = dt
                    rptBirthSearch.DataBind()
                    txtSearchToDate.Focus()
                    Exit Sub
                End If

                ' Dates are written in invariant dd/MM/yyyy to match the TO_DATE mask; both bounds
                ' are inclusive.
                StrFilter = StrFilter + " AND  (BIRTHREGMAST.BRD_DATE) >=TO_DATE ('" + fromDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + "', 'dd/mm/yyyy') AND " + _
                            " (BIRTHREGMAST.BRD_DATE) <=TO_DATE ('" + toDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + "', 'dd/mm/yyyy')"
            End If

            dt = _ipAdmissionBLL.SearchBirthEntry(CStr(Session("HoCode")), StrFilter)

            rptBirthSearch.DataSource = dt
            rptBirthSearch.DataBind()

            ' SetDatatable runs after binding so the client script sees the newly rendered rows.
            _genFunc.RunScript(Me, "SetDatatable();", True)
            _genFunc.RunScript(Me, "ShowdatePicker();", True)
        Catch ex As Exception
            ' Any failure is logged with its method name and message, and the user gets only a
            ' generic error.
            Dim objAppSetting As New AppSettings
            objAppSetting.SaveTextToFile("SearchBirthEntry() ; Method Name : " & GetCurrentMethod().Name & ", Exception Name: " & ex.Message & " Exception Source : " & ex.Source, Nothing, "", "")
            _genFunc.RunScript(Me, "ShowError('Error','Search failed, please try again.');", True)
        End Try
    End Sub

    Protected Sub btnSearchBirthEntry_ServerClick(sender As Object, e As EventArgs) Handles btnSearchBirthEntry.ServerClick
        ' The button reruns the same search with the current field values.
        SearchBirthEntry()

    End Sub
End Class
