' Lets the user choose the company's auto-enrolment re-enrolment date on a calendar covering about
' two months before to three months after the company's three-year anniversary, and saves that
' choice to the current company. Load runs Initialise, which checks the auto-enrolment history,
' builds and adds a clsCalendar that shows PRP dates, and restores any saved date into
' mdtmThreeYearAnniversary. The calendar event handlers check each pick against the latest pay
' period end date and mark the form dirty. Setting Dirty re-runs EnableControls, which decides
' whether Save is enabled. The Populated flag makes the handlers ignore date changes that the code
' itself makes.
Imports BELNETIX.dstAutoEnrolHistory
Imports DraleRix.AutoEnrolment.Enums
Imports LORVAFEN
Imports LORVAFEN.Generic
Imports LORVAFEN.Design
Imports DraleRix.Generic
Imports DraleRix.Generic.Constants
Imports DraleRix.Generic.Constants.clsDefaultColumnValues
Imports DraleRix.Payroll.Calendar.Enums


Friend Class frmAEReEnrolment

#Region " Class Scope Declarations "

    Private Const mstr_MODULE_NAME As String = "frmAEReEnrolment"
    Private mblnDirty As Boolean
    Private mblnPopulated As Boolean
    Private objCalendar As clsCalendar
    ''' <summary>
    ''' Set only by EnableControls, and never reset once True; it locks Save and stops the PRP info
    ''' text from replacing the locked-date message.
    ''' </summary>
    Private mblnEmployeeReenrolled As Boolean = False
    ''' <summary>
    ''' Holds the date that Save writes as ReEnrolmentDate. It starts as dtm_DEFAULT_VALUE and is
    ''' set from the saved company value, the default PRP pick in PopulateCalendar, or a valid user
    ''' selection.
    ''' </summary>
    Private mdtmThreeYearAnniversary As Date = dtm_DEFAULT_VALUE

#End Region

#Region " Form Specific "

    Private Sub frmAEReEnrolment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objDesign As New clsDesign
        Dim objDirtyHandler As New clsDirtyHandler(Me.pnlFooter)

        Try

            ' Populated stays False while the form is built, so calendar handlers that fire during
            ' setup neither mark the form dirty nor run date validation.
            Me.Populated = False

            Me.Initialise()

            objDesign.SetFormDesign(Me)

            Me.Populated = True

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region

#Region "Explicit Properties"

    ''' <summary>
    ''' Gets/Sets whether the form has been populated and should not fire off events
    ''' </summary>
    Public Property Populated() As Boolean
        Get
            Populated = mblnPopulated
        End Get
        Set(ByVal Value As Boolean)
            mblnPopulated = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets/Sets whether the form is dirty and should be saved
    ''' </summary>
    ''' <remarks>If a value is set then the controls are reset based on the what form is doing.</remarks>
    Public Property Dirty() As Boolean
        Get
            Dirty = mblnDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Every assignment, including resetting to False after a save, re-queries the history
            ' and recomputes whether Save is enabled.
            Try
                mblnDirty = Value
                Me.EnableControls()
            Catch ex As Exception
                gobjMessage.DisplayExceptionError(ex)
            End Try
        End Set
    End Property

#End Region

#Region " Form Paint "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ''Close
        Me.Close()

    End Sub

    Private Function Initialise() As Boolean

        Try

            lblInfo.Text = ""

            ' Must run before PopulateCalendar: it sets mblnEmployeeReenrolled, which
            ' PopulateCalendar reads to decide whether to overwrite lblInfo and pick a default
            ' date.
            EnableControls()

            PopulateCalendar(gobjGlobalData.CurrentCompany.ThreeYearAnniversary)

            ' A previously saved date overrides the default pick. PopulateCalendar only chooses a
            ' default when ReEnrolmentDate is still dtm_DEFAULT_VALUE.
            If gobjGlobalData.CurrentCompany.ReEnrolmentDate > dtm_DEFAULT_VALUE Then

                mdtmThreeYearAnniversary = gobjGlobalData.CurrentCompany.ReEnrolmentDate
                ' Builds dd/MM/yyyy by hand; for 5 March 2024 the label reads "Selected Date is
                ' 05/03/2024".
                lblSelectedDate.Text = "Selected Date is " & Format(mdtmThreeYearAnniversary.Day, "00") & "/" & Format(mdtmThreeYearAnniversary.Month, "00") & "/" & mdtmThreeYearAnniversary.Year
            End If
            
        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    Private Function PopulateCalendarMonths(ByVal vdtmThreeYearAnniversary As Object) As Boolean

        Dim blnResult As Boolean
        Dim dtmTempDate As Date
        Dim intOption As Integer = 0

        With New clsMonthCalendar

            Try

                ''Get the first anniversary date
                intOption = 1 'Earliest = FirstAnniversary
                ' Each calendar is anchored on the day before an anniversary offset by -2 to +3
                ' months. For an anniversary of 15/06/2024, mthcal1 to mthcal6 get 14/04, 14/05,
                ' 14/06, 14/07, 14/08 and 14/09/2024.
                dtmTempDate = DateAdd(DateInterval.Month, -2, vdtmThreeYearAnniversary)

                dtmTempDate = DateAdd(DateInterval.Day, -1, dtmTempDate)

                blnResult = .PopulateMinMaxDates(mthcal1, dtmTempDate, intOption)

                intOption = 0 'Middle

                dtmTempDate = DateAdd(DateInterval.Month, -1, vdtmThreeYearAnniversary)

                dtmTempDate = DateAdd(DateInterval.Day, -1, dtmTempDate)

                blnResult = .PopulateMinMaxDates(mthcal2, dtmTempDate, intOption)

                dtmTempDate = DateAdd(DateInterval.Day, -1, vdtmThreeYearAnniversary)

                blnResult = .PopulateMinMaxDates(mthcal3, dtmTempDate, intOption)

                dtmTempDate = DateAdd(DateInterval.Month, 1, vdtmThreeYearAnniversary)

                dtmTempDate = DateAdd(DateInterval.Day, -1, dtmTempDate)

                blnResult = .PopulateMinMaxDates(mthcal4, dtmTempDate, intOption)

                dtmTempDate = DateAdd(DateInterval.Month, 2, vdtmThreeYearAnniversary)

                dtmTempDate = DateAdd(DateInterval.Day, -1, dtmTempDate)

                blnResult = .PopulateMinMaxDates(mthcal5, dtmTempDate, intOption)

                intOption = 2 'Latest

                dtmTempDate = DateAdd(DateInterval.Month, 3, vdtmThreeYearAnniversary)

                dtmTempDate = DateAdd(DateInterval.Day, -1, dtmTempDate)

                blnResult = .PopulateMinMaxDates(mthcal6, dtmTempDate, intOption)

                'Embolden the PRP dates
                .CalControl1 = mthcal1
                .CalControl2 = mthcal2
                .CalControl3 = mthcal3
                .CalControl4 = mthcal4
                .CalControl5 = mthcal5
                .CalControl6 = mthcal6

                Dim strMatchingDateInfo As String

                ' strMatchingDateInfo is filled by the call and shown only while no employee has
                ' been re-enrolled, so the locked-date message from EnableControls is kept.
                .EmboldenPRPDates(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, strMatchingDateInfo)

                If mblnEmployeeReenrolled = False Then
                    lblInfo.Text = strMatchingDateInfo
                End If

            Catch ex As Exception

                gobjMessage.DisplayExceptionError(ex)

            End Try

        End With

    End Function

    Private Function PopulateCalendar(ByVal vdtmThreeYearAnniversary As Object) As Boolean

        Dim dtmEarliest As Date
        Dim dtmLatest As Date
        Dim dtmLatestPRPDate As Date
        Dim dtmStartDate As Date
        Dim lstSelectedDates As New List(Of clsSelectedDates)
        Dim objPayRuns As New CALDATIX.clsPay

        Try

            ' For an anniversary of 15/06/2024, dtmStartDate is 14/04/2024, dtmEarliest is
            ' 01/04/2024 and dtmLatest is 14/09/2024. DateAdd by months clamps to month end, so
            ' 31/05 minus two months gives 31/03.
            dtmStartDate = DateAdd(DateInterval.Month, -2, vdtmThreeYearAnniversary)

            dtmStartDate = DateAdd(DateInterval.Day, -1, dtmStartDate)

            dtmEarliest = New Date(dtmStartDate.Year, dtmStartDate.Month, 1)

            dtmLatest = DateAdd(DateInterval.Month, 3, vdtmThreeYearAnniversary)

            dtmLatest = DateAdd(DateInterval.Day, -1, dtmLatest)

            objCalendar = New clsCalendar(11, CalendarType.Periods)

            'Get latest pr pay period end date 
            objPayRuns.GetLatestPayPeriodEndDateByFKCompany(gobjGlobalData.CurrentCompany.PKCompany, dtmLatestPRPDate)

            objCalendar.SelectionRange = New SelectionRange(dtmEarliest, dtmLatest)
            objCalendar.SelectionRange = New SelectionRange(dtmEarliest, dtmLatest)
            objCalendar.Location = New Point(30, 140)

            objCalendar.Font = New Font(objCalendar.Font.Name, 11)

            ' dtmStartDate and dtmEndDate are the bounds Calendar_DateChanged enforces. Dates from
            ' the first of the month up to the day before dtmStartDate are visible but get reset.
            objCalendar.dtmStartDate = dtmStartDate
            objCalendar.dtmEndDate = dtmLatest

            ' Starts the selection on the first visible day rather than on any PRP date.
            objCalendar.SelectionStart = dtmEarliest
            objCalendar.SelectionEnd = dtmEarliest

            objCalendar.intStartMonth = dtmEarliest.Month
            objCalendar.intStartMonthAdjustment = 1

            Dim strMatchingDateInfo As String

            'Embolden PRP dates
            objCalendar.PopulateListWithPRPDates(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod, gobjGlobalData.CurrentCompany.enmPayPeriodPRPType, strMatchingDateInfo)

            If mblnEmployeeReenrolled = False Then
                lblInfo.Text = strMatchingDateInfo

                If objCalendar.lstSelectedDates.Count > 0 And gobjGlobalData.CurrentCompany.ReEnrolmentDate = dtm_DEFAULT_VALUE Then
                    ' Picks the second listed PRP date when there are two or more, otherwise the
                    ' only one. A count of 1 gives index 0, and a count of 3 gives index 1.
                    mdtmThreeYearAnniversary = objCalendar.lstSelectedDates(Math.Min(1, objCalendar.lstSelectedDates.Count - 1)).dtmDate
                    lblSelectedDate.Text = "Selected Date is " & Format(mdtmThreeYearAnniversary.Day, "00") & "/" & Format(mdtmThreeYearAnniversary.Month, "00") & "/" & mdtmThreeYearAnniversary.Year
                End If


            End If

            ' The handlers are attached only after the calendar is configured, so the setup
            ' assignments above do not reach them.
            Me.Controls.Add(objCalendar)

            AddHandler objCalendar.Click, AddressOf Calendar_Click
            AddHandler objCalendar.DateChanged, AddressOf Calendar_DateChanged
            AddHandler objCalendar.DateSelected, AddressOf Calendar_DateSelected

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Function

    Private Sub Calendar_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Me.Populated Then

            Me.Dirty = True

        End If

    End Sub

    Private Sub Calendar_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

        Try

            Dim blnDateNotAllowed As Boolean
            Dim dtmLatestPRPDate As Date
            Dim objPayRuns As New CALDATIX.clsPay

            If Me.Populated Then

                ' If the latest pay period end cannot be read, blnDateNotAllowed stays False and
                ' only the range check below applies.
                If objPayRuns.GetLatestPayPeriodEndDateByFKCompany(gobjGlobalData.CurrentCompany.PKCompany, dtmLatestPRPDate) Then

                    ' The comparison is inclusive: a pick on the same day as the latest pay period
                    ' end is rejected.
                    If e.Start <= dtmLatestPRPDate Then

                        blnDateNotAllowed = True

                    End If

                End If

                If blnDateNotAllowed = True Then

                    DisplayValidationMessage("Selected date must be after latest employee pay date.")

                    'Set selection range back to previous one
                    SetDefaultDate()

                    'Clear any selected dates
                    objCalendar.ClearAllSelected()

                    objCalendar.Refresh()

                Else
                    'If new user selected date is outside allowable range then set to first date, else allow selection

                    If objCalendar.SelectionStart < objCalendar.dtmStartDate Or objCalendar.SelectionStart > objCalendar.dtmEndDate Then

                        Call SetDefaultDate()

                    End If

                End If

                ' Reached on both paths, so even a rejected pick marks the form dirty and re-runs
                ' EnableControls.
                Me.Dirty = True

            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Sub

    Private Sub SetDefaultDate()

        Try

            ' Clearing Populated makes Calendar_DateChanged and Calendar_DateSelected ignore any
            ' event raised by the SelectionStart assignment below, which prevents re-entering
            ' validation.
            Me.Populated = False

            ' Falls back to the first highlighted date if one exists, otherwise to dtmStartDate,
            ' the lower bound used by the range check.
            If objCalendar.SelectedDates.Count > 0 Then

                objCalendar.SelectionStart = objCalendar.SelectedDates.Item(0).dtmDate

            Else
                objCalendar.SelectionStart = objCalendar.dtmStartDate

            End If

            Me.Populated = True

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub Calendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs)

        Try

            Dim dtmLatestPRPDate As Date
            Dim objPayRuns As New CALDATIX.clsPay

            If Me.Populated Then

                ' Dirty is set before validation, so a pick on or before the latest pay period end
                ' still enables Save, while mdtmThreeYearAnniversary keeps its previous value.
                Me.Dirty = True

                If objPayRuns.GetLatestPayPeriodEndDateByFKCompany(gobjGlobalData.CurrentCompany.PKCompany, dtmLatestPRPDate) Then

                    'Date selected must be from a PR Pay period after latest employee pay date
                    If objCalendar.SelectionRange.Start > dtmLatestPRPDate Then

                        mdtmThreeYearAnniversary = objCalendar.SelectionRange.Start
                        lblSelectedDate.Text = "Selected Date is " & Format(mdtmThreeYearAnniversary.Day, "00") & "/" & Format(mdtmThreeYearAnniversary.Month, "00") & "/" & mdtmThreeYearAnniversary.Year

                    End If

                End If

            End If

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub EnableControls()

        With New CALDATIX.clsAutoEnrolHistory

            Dim dtbHistory As New tblAutoEnrolHistoryDataTable

            Try

                ' A successful query with no rows leaves the re-enrolled flag as it was, so only
                ' history rows can lock the form.
                If .GetAutoEnrolHistoryByFKCompanyAndType(gobjGlobalData.CurrentCompany.PKCompany, 12, dtbHistory) Then 'Activity = Re-Enrolled

                    If dtbHistory.Count > 0 Then

                        mblnEmployeeReenrolled = True

                        lblInfo.Text = "An employee has been re-enrolled. Re-enrolment date can not be changed."

                    End If

                End If

                ' Save is enabled only when there are unsaved changes and no employee has been
                ' re-enrolled. On load Dirty is False, so Save starts disabled.
                If Me.Dirty = True And mblnEmployeeReenrolled = False Then

                    btnSave.Enabled = True

                Else

                    btnSave.Enabled = False

                End If

                'Turn off not-required fields
                TextBox1.Visible = False
                TextBox2.Visible = False
                TextBox3.Visible = False
                TextBox4.Visible = False
                TextBox5.Visible = False
                TextBox6.Visible = False

                TextBox7.Visible = False
                TextBox8.Visible = False
                TextBox9.Visible = False
                TextBox10.Visible = False
                TextBox11.Visible = False
                TextBox12.Visible = False

                mthcal1.Visible = False
                mthcal2.Visible = False
                mthcal3.Visible = False

                mthcal4.Visible = False
                mthcal5.Visible = False
                mthcal6.Visible = False

            Catch ex As Exception

                gobjMessage.DisplayExceptionError(ex)

            End Try
        End With

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try

            Save()

        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

    Private Sub Save()

        Try

            gobjGlobalData.CurrentCompany.ReEnrolmentDate = mdtmThreeYearAnniversary

            ' The next anniversary is three years after the chosen date: 14/06/2024 gives
            ' 14/06/2027, and 29/02/2024 clamps to 28/02/2027.
            gobjGlobalData.CurrentCompany.NextThreeYearAnniversary = DateAdd(DateInterval.Year, 3, mdtmThreeYearAnniversary)

            ' Dirty is cleared only when the update reports success; on failure Save stays enabled
            ' so the user can retry.
            If gobjDRADANIX.QGoldUpdateEntity("Company", gobjGlobalData.CurrentCompany) Then

                Me.Dirty = False

            End If


        Catch ex As Exception

            gobjMessage.DisplayExceptionError(ex)

        End Try

    End Sub

#End Region


End Class
