' Downloads attendance punches from networked terminals through zkemkeeper's CZKEM into the sprLog
' grid, and keeps the device list in the sprDevice grid saved in AttDevices.txt beside the
' executable. Form load reads that file into the grid, fills the organisation list and loads
' today's last-download rows into dtLastAttendance. The download click writes the grid back to the
' file when blnDeviceChnages is set. GetLog, GetLogOther and GetLog2 each open their own
' connection, disable the terminal while reading, append in-range punches after the grid's
' non-empty rows, then re-enable and disconnect. GetLog hands over to GetLogOther when an enroll
' number is not numeric, and in auto-download mode with the check on, punches older than the
' device's last recorded download are skipped.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports zkemkeeper
Partial Public Class frmTimeTrackInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the saved device list, sets the default date range, binds the organisation list and
    ''' loads today's last-download rows that the three readers use to skip punches already taken.
    ''' Any error is logged and control jumps to L0, so the steps after the failing one are skipped
    ''' but the cursor is still reset.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L1
        ' blnTimeTrackFormLoad stays True while the controls are filled; it is cleared before the
        ' organisation handler is called directly below, and again at the end.
        blnTimeTrackFormLoad = True
        Me.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.AppStarting
        If blnApplyColorTheme Then
            Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            btnDownLoad.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnDownLoadLogs.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClearLog.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Button2.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            butTransferData.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnLastDownlogs.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        blnLogDownloaded = True
        ' Each line of the file is one device row with its fields joined by *$*, the same layout
        ' that btnDownLoad_Click writes.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\AttDevices.txt") Then
            Dim sr As New IO.StreamReader(Application.StartupPath & "\AttDevices.txt")
            Dim strResult As Object
            strResult = Split(sr.ReadToEnd, vbCrLf)
            For i As Integer = 0 To strResult.length - 1
                Dim K As Object
                K = Split(Trim(strResult(i)), "*$*")
                ' The grid grows by one row whenever line i reaches the last row, so a spare empty
                ' row always stays below the data; a blank line still uses a row index and leaves
                ' that row empty.
                If i >= sprDevice_Sheet1.RowCount - 1 Then
                    sprDevice_Sheet1.RowCount = sprDevice_Sheet1.RowCount + 1
                End If
                If Trim(strResult(i)) <> "" Then
                    For j As Integer = 0 To K.length - 1
                        ' Fields stop one short of the column count, so the last grid column is
                        ' never filled from the file: with 5 columns, fields 0 to 3 are loaded and
                        ' any further ones are ignored.
                        If j >= sprDevice_Sheet1.ColumnCount - 1 Then Exit For
                        sprDevice_Sheet1.Cells(i, j).Text = Trim(K(j).ToString)
                    Next
                End If
            Next
            sr.Close()
        End If
        ' From-date is the first of the current month: for month 3 the string is 01/3/ followed by
        ' the year, parsed by DateValue under the current culture; To-date is today, giving a
        ' month-to-date range.
        mskDateFrom.Text = DateValue("01/" & Month(Date.Today).ToString & "/" & Year(Date.Today).ToString)
        mskDateTo.Text = Format(Date.Today, "dd/MM/yyyy")
        cboDateFormat.SelectedIndex = 0
        Dim adDeductorDetail As New SqlDataAdapter
        Dim dsOrgInfo As New DataSet
        Dim dtOrgInfo As New DataTable
        ' Lists organisations with a non-zero DeductorId; the left join keeps organisations that
        ' have no option row, leaving those two option columns null. Column 2 is the concatenated
        ' name shown in the combo.
        StrSql = "Select AssesseeNo,DeductorId,FirstName + MiddleName + LastName As OrgName,B.ExcludeBreakTimeFromDailyAttendance,B.UseMultipleInstanceAttRegister From [DeductorInfo] Left Join (Select ExcludeBreakTimeFromDailyAttendance,UseMultipleInstanceAttRegister,DeductorAssesseeNo From [Deductor Option Details]) B On  AssesseeNo=B.DeductorAssesseeNo Where DeductorId Is Not Null And DeductorId <> 0 Order By FirstName,MiddleName,LastName"
        adDeductorDetail = New SqlDataAdapter(StrSql, cnTpForms)
        adDeductorDetail.Fill(dsOrgInfo, "OrgInfo")
        dtOrgInfo = dsOrgInfo.Tables("OrgInfo")
        cboOrganisationList.DataSource = dtOrgInfo
        cboOrganisationList.DisplayMember = dtOrgInfo.Columns(2).ColumnName
        ' Needs an item to be selected in frmOrganisationIndex.lstAssesseeDisplay; with none,
        ' SelectedItems(0) raises an error and the rest of the load, including the last-download
        ' query and the timer setup, is skipped.
        cboOrganisationList.SelectedIndex = frmOrganisationIndex.lstAssesseeDisplay.SelectedItems(0).Index
        blnTimeTrackFormLoad = False
        ' Runs the selection handler for the initial organisation after the load flag is cleared
        ' and before intDeductorId is read by the next query.
        cboOrganisationList_SelectedIndexChanged(sender, e)

        ' Only rows whose Logdate, read as dd/mm/yyyy by style 103, equals today are loaded, so
        ' the readers' skip-older-punches rule applies only to devices already downloaded today.
        StrSql = "Select * From [Last Attendance Download] " & _
                 " Where OrganizationID = " & intDeductorId.ToString & " And convert(datetime,Logdate,103) = Convert(datetime,'" & _
                 Date.Today.ToString("dd/MM/yyyy") & "',103)"
        adLastAttendance = New SqlDataAdapter(StrSql, cnTpForms)
        adLastAttendance.Fill(dsLastAttendance, "LastAttendanceDownload")
        dtLastAttendance = dsLastAttendance.Tables("LastAttendanceDownload")
        ' The timer is switched on only when both auto flags are set; with auto download on but
        ' the check off, Timer1 keeps whatever state it had.
        If blnAutoDownloadAttendanceLog = True Then
            If blnAutoAttendanceCheck = True Then
                Timer1.Enabled = True
            End If
        Else
            Timer1.Enabled = False
        End If

        blnTimeTrackFormLoad = False
L0:


        ' Set on both the normal and the error path, so the first download click after loading
        ' always rewrites AttDevices.txt from the grid.
        blnDeviceChnages = True
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmTimeTrackInterface_Load", True)
        Resume L0


    End Sub

    ''' <summary>
    ''' Reads punches from one terminal at IP over the network and appends those inside the date
    ''' range to the log grid. Returns True after a read attempt, even when the terminal returned no
    ''' data. Returns False when the connection fails or when an error occurs. When a non-numeric
    ''' enroll number hands the read over to GetLogOther, its result is returned.
    ''' </summary>
    Public Function GetLog(ByVal IP As String, ByVal MachineNo As Integer) As Boolean

        On Error GoTo L3
        Dim dwErrorCode As Integer
        Dim blnContinue As Boolean
        Dim dtLogDate As Date
        Dim strLogDate As String
        Dim CZkem1 As New CZKEM
        Dim bConnected As Boolean

        ' Each reader opens its own CZKEM connection on port 4370 and closes it before returning;
        ' when connecting fails, the message is shown only in manual mode.
        bConnected = CZkem1.Connect_Net(IP, 4370)
        If Not bConnected Then
            If blnAutoDownloadAttendanceLog = False Then MsgBox("Failed to connect with device - " & IP, MsgBoxStyle.Information)
            Return False
        End If

        ' New punches are appended after the grid's existing non-empty rows, so several devices
        ' can be read into one grid in turn; iFirstLogRow marks where this call's rows start.
        Dim iLogCounter As Integer = sprLog_Sheet1.NonEmptyRowCount
        Dim iFirstLogRow As Integer = iLogCounter
        Dim iDeviceLogNo As Integer
        Dim sdwEnrollNumber As String = ""
        Dim Dateformat As Object = 0
        ' The terminal stays disabled during the read and is re-enabled on every exit path below,
        ' including the error branch.
        CZkem1.EnableDevice(MachineNo, False)
        If CZkem1.ReadGeneralLogData(MachineNo) Then
            Dim iVerifyMode, iInOutMode, iYear, iMonth, iDay, iHour, iMin, iSecond, iWorkCode As Integer
            ' The SSR call returns the enroll number as a string; each call yields one punch until
            ' the terminal has no more.
            While (CZkem1.SSR_GetGeneralLogData(MachineNo, sdwEnrollNumber, iVerifyMode, iInOutMode, iYear, iMonth, iDay, iHour, iMin, iSecond, iWorkCode))
                ' This terminal is treated as one that needs the non-SSR call. The punches written
                ' so far are cleared from the grid, and GetLogOther reads the whole log again.
                If Not (IsNumeric(sdwEnrollNumber)) Then
                    For r As Integer = iFirstLogRow To iLogCounter - 1
                        For c As Integer = 0 To 2
                            sprLog_Sheet1.Cells(r, c).Text = ""
                        Next
                        sprLog_Sheet1.Cells(r, 0).Tag = Nothing
                    Next
                    GoTo L2
                End If
                Dim i As Integer = 1
                iDeviceLogNo = Val(sdwEnrollNumber)
                If i = 0 Then Exit While
                ' Builds dd/MM/yyyy HH:mm from the parts with seconds dropped: day 5, month 3,
                ' hour 9 and minute 7 give 05/03/, then the year, then 09:07.
                strLogDate = Format(iDay, "0#") & "/" & Format(iMonth, "0#") & "/" & _
                                CStr(iYear) & " " & Format(iHour, "0#") & ":" & Format(iMin, "0#")
                lblMachineStatus.Text = " Machine Connected. Received Log for Date : " & strLogDate
                ' DoEvents lets the status label repaint and keeps the form responsive during a
                ' long read.
                System.Windows.Forms.Application.DoEvents()
                If IsDate(strLogDate) Then
                    ' DateValue keeps only the date part, so both ends are inclusive for whole
                    ' days: a punch late on the To date is still taken.
                    If DateValue(strLogDate) >= DateValue(mskDateFrom.Text) And _
                        DateValue(strLogDate) <= DateValue(mskDateTo.Text) Then

                        Dim slngdeviceLogNo As Integer
                        Dim sdwEnrollNumberRead As Boolean = False
                        Dim dtLastLogTime As Date
                        slngdeviceLogNo = iDeviceLogNo
                        Dim strdate As String
                        Dim StrDeviceId As String = "DeviceIP ='" & IP & "'"
                        ' The newest row for this IP, ordered by Logdate then LogTime, supplies
                        ' dtLastLogTime; sdwEnrollNumberRead only records that auto download is on
                        ' and that such a row exists.
                        If blnAutoDownloadAttendanceLog AndAlso dtLastAttendance.Select(StrDeviceId, _
                            "Logdate Desc, LogTime Desc").Length > 0 Then
                            dtLastLogTime = dtLastAttendance.Select(StrDeviceId, _
                                "Logdate Desc, LogTime Desc")(0)("LogTime")
                            sdwEnrollNumberRead = True
                        End If
                        strdate = ""
                        ' strdate is reset for each punch and receives the user's name from the
                        ' terminal, which is written to column 2; it stays blank when the user
                        ' list can't be read or the user is not found. ReadAllUserID runs again
                        ' for every punch that passes the date filter.
                        If CZkem1.ReadAllUserID(MachineNo) Then

                            CZkem1.SSR_GetUserInfo(MachineNo, sdwEnrollNumber, strdate, strPassword, 2, False)

                        End If
                        ' ConvertoDate gets the punch text and the format chosen in cboDateFormat,
                        ' or dd/MM/yyyy when none is chosen; dtLogDate as it stands after the call
                        ' is what goes into column 0.
                        If cboDateFormat.Text <> "" Then
                            ConvertoDate(Trim(strLogDate), dtLogDate, cboDateFormat.Text)
                        Else
                            ConvertoDate(Trim(strLogDate), dtLogDate, "dd/MM/yyyy")
                        End If
                        ' When all three flags are true, only punches at or after the device's
                        ' last download time are added. Otherwise every punch in the date range is
                        ' added, including ones downloaded before.
                        If blnAutoDownloadAttendanceLog = True And sdwEnrollNumberRead = True And _
                            blnAutoAttendanceCheck = True Then

                            If dtLogDate >= dtLastLogTime Then
                                ' A row is added when the counter reaches the last row, the same
                                ' rule as on load, so one spare row always stays at the end.
                                If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                                    sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                                End If
                                sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                                ' The device IP goes in the Tag of column 0 so each row can be
                                ' traced to its terminal; column 1 holds the enroll number as an
                                ' integer string.
                                sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                                sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                                sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                                iLogCounter = iLogCounter + 1
                            End If
                        Else
                            If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                                sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                            End If
                            sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                            sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                            sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                            sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                            iLogCounter = iLogCounter + 1
                        End If
                    End If
                End If
            End While

        Else
            ' When the log can't be read, a message box appears even in auto mode, and the
            ' function still returns True below.
            Me.Cursor = Cursors.Default
            CZkem1.GetLastError(dwErrorCode)
            If dwErrorCode <> 0 Then
                MsgBox("Reading data from terminal failed,ErrorCode: " & dwErrorCode, MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("No data from terminal returns!", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
        CZkem1.EnableDevice(MachineNo, True)
        Me.Cursor = Cursors.Default
        GetLog = True

' The success path falls through to here, so the terminal is refreshed, re-enabled and
' disconnected after every normal read.
L1:
        CZkem1.RefreshData(MachineNo)
        CZkem1.EnableDevice(MachineNo, True)
        CZkem1.Disconnect()
        lblMachineStatus.Text = " Machine is now disconnected."
        Exit Function

' The connection is closed before GetLogOther opens its own connection to the same IP.
L2:
        CZkem1.RefreshData(MachineNo)
        CZkem1.EnableDevice(MachineNo, True)
        CZkem1.Disconnect()
        ' GetLog returns what GetLogOther returns, so the caller reads the log again with GetLog2
        ' only when GetLogOther failed.
        GetLog = GetLogOther(IP, MachineNo)
        Exit Function

L3:
        ' blnContinue is only declared and never set, so any runtime error takes this branch. It
        ' logs the error, disconnects and returns False.
        If blnContinue = False Then
            LogError(Err.Description, "frmTimeTrackInterface - Getlog", True)
            CZkem1.RefreshData(MachineNo)
            CZkem1.EnableDevice(MachineNo, True)
            CZkem1.Disconnect()
            Return False
        Else
            LogError(Err.Description, "frmTimeTrackInterface - Getlog", True)
            Resume L1
        End If
    End Function

    ''' <summary>
    ''' Reads the same log as GetLog, but through the non-SSR GetGeneralLogData call, with the same
    ''' date filter, last-download check and grid columns. There is no numeric check: Val turns
    ''' enroll 12A into 12 and A12 into 0, and that number goes to column 1. Returns True after a
    ''' read attempt, and False on connection failure or error.
    ''' </summary>
    Public Function GetLogOther(ByVal IP As String, ByVal MachineNo As Integer) As Boolean

        On Error GoTo L4
        Dim dwErrorCode As Integer
        Dim blnContinue As Boolean
        Dim dtLogDate As Date
        Dim strLogDate As String
        Dim CZkem1 As New CZKEM
        Dim bConnected As Boolean

        bConnected = CZkem1.Connect_Net(IP, 4370)
        If Not bConnected Then
            If blnAutoDownloadAttendanceLog = False Then MsgBox("Failed to connect with device - " & IP, MsgBoxStyle.Information)
            Return False
        End If

        ' Writing starts after the grid's non-empty rows, as in GetLog.
        Dim iLogCounter As Integer = sprLog_Sheet1.NonEmptyRowCount
        Dim iDeviceLogNo As Integer
        Dim sdwEnrollNumber As String = ""
        Dim Dateformat As Object = 0
        CZkem1.EnableDevice(MachineNo, False)
        If CZkem1.ReadGeneralLogData(MachineNo) Then
            Dim iVerifyMode, iInOutMode, iYear, iMonth, iDay, iHour, iMin, iSecond, iWorkCode As Integer
            While (CZkem1.GetGeneralLogData(MachineNo, sdwEnrollNumber, iVerifyMode, iInOutMode, iYear, iMonth, iDay, iHour, iMin, iSecond, iWorkCode))
                Dim i As Integer = 1
                iDeviceLogNo = Val(sdwEnrollNumber)
                If i = 0 Then Exit While
                strLogDate = Format(iDay, "0#") & "/" & Format(iMonth, "0#") & "/" & _
                                CStr(iYear) & " " & Format(iHour, "0#") & ":" & Format(iMin, "0#")
                lblMachineStatus.Text = " Machine Connected. Received Log for Date : " & strLogDate
                System.Windows.Forms.Application.DoEvents()
                If IsDate(strLogDate) Then
                    If DateValue(strLogDate) >= DateValue(mskDateFrom.Text) And _
                                DateValue(strLogDate) <= DateValue(mskDateTo.Text) Then

                        Dim slngdeviceLogNo As Integer
                        Dim sdwEnrollNumberRead As Boolean = False
                        Dim dtLastLogTime As Date
                        slngdeviceLogNo = iDeviceLogNo
                        Dim strdate As String
                        Dim StrDeviceId As String = "DeviceIP ='" & IP & "'"
                        If blnAutoDownloadAttendanceLog AndAlso dtLastAttendance.Select(StrDeviceId, _
                            "Logdate Desc, LogTime Desc").Length > 0 Then
                            dtLastLogTime = dtLastAttendance.Select(StrDeviceId, _
                                "Logdate Desc, LogTime Desc")(0)("LogTime")
                            sdwEnrollNumberRead = True
                        End If
                        strdate = ""
                        If CZkem1.ReadAllUserID(MachineNo) Then

                            ' The name lookup still passes the enroll number text to the
                            ' string-based SSR_GetUserInfo; strdate stays blank if nothing is
                            ' found.
                            CZkem1.SSR_GetUserInfo(MachineNo, sdwEnrollNumber, strdate, strPassword, 2, False)

                        End If
                        If cboDateFormat.Text <> "" Then
                            ConvertoDate(Trim(strLogDate), dtLogDate, cboDateFormat.Text)
                        Else
                            ConvertoDate(Trim(strLogDate), dtLogDate, "dd/MM/yyyy")
                        End If
                        If blnAutoDownloadAttendanceLog = True And sdwEnrollNumberRead = True And _
                            blnAutoAttendanceCheck = True Then

                            If dtLogDate >= dtLastLogTime Then
                                If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                                    sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                                End If
                                sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                                sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                                sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                                sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                                iLogCounter = iLogCounter + 1
                            End If
                        Else
                            If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                                sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                            End If
                            sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                            sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                            sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                            sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                            iLogCounter = iLogCounter + 1
                        End If
                    End If
                End If
            End While

        Else
            ' As in GetLog, a failed read shows a message even in auto mode and still returns
            ' True.
            Me.Cursor = Cursors.Default
            CZkem1.GetLastError(dwErrorCode)
            If dwErrorCode <> 0 Then
                MsgBox("Reading data from terminal failed,ErrorCode: " & dwErrorCode, MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox("No data from terminal returns!", MsgBoxStyle.Exclamation, "Error")
            End If
        End If
        CZkem1.EnableDevice(MachineNo, True)
        Me.Cursor = Cursors.Default
        GetLogOther = True

' The normal path falls through here, so the cleanup also runs after a successful read.
L3:
        CZkem1.RefreshData(MachineNo)
        CZkem1.EnableDevice(MachineNo, True)
        CZkem1.Disconnect()
        lblMachineStatus.Text = " Machine is now disconnected."
        Exit Function

L4:
        ' blnContinue is never set, so an error here is logged, then the device is disconnected
        ' and False is returned.
        If blnContinue = False Then
            LogError(Err.Description, "frmTimeTrackInterface - GetlogOther", True)
            CZkem1.RefreshData(MachineNo)
            CZkem1.EnableDevice(MachineNo, True)
            CZkem1.Disconnect()
            Return False
        Else
            LogError(Err.Description, "frmTimeTrackInterface - GetlogOther", True)
            Resume L3
        End If
    End Function

    ''' <summary>
    ''' Reads punches through GetAllGLogData, which returns the enroll number as an integer, without
    ''' a ReadGeneralLogData call first; the date filter, last-download check and grid columns match
    ''' GetLog. After an error in the read loop it logs, disconnects and returns False, because
    ''' GetLog2 is still unset.
    ''' </summary>
    Public Function GetLog2(ByVal IP As String, ByVal MachineNo As Integer) As Boolean

        On Error GoTo L1
        Dim dtLogDate As Date
        Dim CZkem1 As New CZKEM
        Dim bConnected As Boolean

        bConnected = CZkem1.Connect_Net(IP, 4370)
        If Not bConnected Then
            If blnAutoDownloadAttendanceLog = False Then MsgBox("Failed to connect with device - " & IP, MsgBoxStyle.Information)
            Return False
        End If


        CZkem1.EnableDevice(MachineNo, False)

        Dim iLogCounter As Integer = sprLog_Sheet1.NonEmptyRowCount
        Dim dwTMachineNumber, dwEnrollNumber, dwEMachineNumber, iVerifyMode, iInOutMode As Integer
        Dim password, strLogDate As String
        Dim isEnabled As Integer
        Dim iyear, imonth, iday, ihour, iminute As Integer
        ' The log grid is set to 100 columns on every call, whatever its width was before.
        sprLog_Sheet1.ColumnCount = 100
        ' Each call yields one punch at minute resolution, and the loop ends when the terminal has
        ' no more.
        While CZkem1.GetAllGLogData(MachineNo, dwTMachineNumber, dwEnrollNumber, dwEMachineNumber, iVerifyMode, iInOutMode, iyear, imonth, iday, ihour, iminute)
            strLogDate = Format(iday, "0#") & "/" & Format(imonth, "0#") & "/" & _
                            CStr(iyear) & " " & Format(ihour, "0#") & ":" & Format(iminute, "0#")
            lblMachineStatus.Text = " Machine Connected. Received Log for Date : " & strLogDate
            System.Windows.Forms.Application.DoEvents()
            If IsDate(strLogDate) Then
                If DateValue(strLogDate) >= DateValue(mskDateFrom.Text) And _
                            DateValue(strLogDate) <= DateValue(mskDateTo.Text) Then

                    Dim slngdeviceLogNo As Integer
                    Dim sdwEnrollNumberRead As Boolean = False
                    Dim dtLastLogTime As Date
                    slngdeviceLogNo = dwEnrollNumber
                    Dim strdate As String
                    Dim StrDeviceId As String = "DeviceIP ='" & IP & "'"
                    If blnAutoDownloadAttendanceLog AndAlso dtLastAttendance.Select(StrDeviceId, _
                        "Logdate Desc, LogTime Desc").Length > 0 Then
                        dtLastLogTime = dtLastAttendance.Select(StrDeviceId, _
                            "Logdate Desc, LogTime Desc")(0)("LogTime")
                        sdwEnrollNumberRead = True
                    End If
                    strdate = ""
                    If CZkem1.ReadAllUserID(MachineNo) Then

                        ' GetUserInfo takes the integer enroll number and fills strdate with the
                        ' name; password and isEnabled are received but not used afterwards.
                        CZkem1.GetUserInfo(MachineNo, dwEnrollNumber, strdate, password, isEnabled, False)

                    End If
                    If cboDateFormat.Text <> "" Then
                        ConvertoDate(Trim(strLogDate), dtLogDate, cboDateFormat.Text)
                    Else
                        ConvertoDate(Trim(strLogDate), dtLogDate, "dd/MM/yyyy")
                    End If
                    If blnAutoDownloadAttendanceLog = True And sdwEnrollNumberRead = True And _
                        blnAutoAttendanceCheck = True Then

                        If dtLogDate >= dtLastLogTime Then
                            If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                                sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                            End If
                            sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                            sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                            sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                            sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                            iLogCounter = iLogCounter + 1
                        End If
                    Else
                        If iLogCounter >= sprLog_Sheet1.RowCount - 1 Then
                            sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                        End If
                        sprLog_Sheet1.Cells(iLogCounter, 0).Text = dtLogDate.ToString("dd/MM/yyyy HH:mm:ss")
                        sprLog_Sheet1.Cells(iLogCounter, 0).Tag = IP
                        sprLog_Sheet1.Cells(iLogCounter, 1).Text = slngdeviceLogNo.ToString
                        sprLog_Sheet1.Cells(iLogCounter, 2).Text = strdate
                        iLogCounter = iLogCounter + 1
                    End If
                End If
            End If
        End While
        ' Set only after the whole log has been read; control then falls through to the L0
        ' cleanup.
        GetLog2 = True
L0:
        CZkem1.RefreshData(MachineNo)
        CZkem1.EnableDevice(MachineNo, True)
        CZkem1.Disconnect()
        lblMachineStatus.Text = " Machine is now disconnected."
        Exit Function

' Errors are logged under the Getlog label, and control resumes at L0 to re-enable and disconnect
' the terminal.
L1:
        LogError(Err.Description, "frmTimeTrackInterface - Getlog", True)
        Resume L0

    End Function

    ''' <summary>
    ''' Saves the device grid to AttDevices.txt when it has changed since the last save or load,
    ''' then resets the date range and format to their defaults. It reads no terminal logs itself.
    ''' </summary>
    Private Sub btnDownLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownLoad.Click

        On Error GoTo L1
        Dim strDevice As String
        Me.Cursor = Cursors.WaitCursor

        If blnDeviceChnages Then
            ' The file is deleted first, so if the grid has no usable rows the file is left absent
            ' rather than empty.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\AttDevices.txt") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\AttDevices.txt")
            End If
            ' strDevice starts as Nothing, which Trim treats as empty, so the first row is written
            ' without a leading line break.
            For i As Integer = 0 To sprDevice_Sheet1.NonEmptyRowCount - 1
                If Trim(strDevice) = "" Then
                    ' Column 0 is normalised through Val, so 3 stays 3, 2a becomes 2 and a blank
                    ' becomes 0; columns 1 to 3 are written as typed and joined by *$*.
                    strDevice = Val(sprDevice_Sheet1.Cells(i, 0).Text).ToString
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 1).Text
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 2).Text
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 3).Text
                Else
                    ' Rows are separated by CrLf, matching the vbCrLf split in Form1_Load.
                    strDevice = strDevice & ControlChars.CrLf
                    strDevice = strDevice & Val(sprDevice_Sheet1.Cells(i, 0).Text).ToString
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 1).Text
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 2).Text
                    strDevice = strDevice & "*$*" & sprDevice_Sheet1.Cells(i, 3).Text
                End If

            Next
            If Trim(strDevice) <> "" Then My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\AttDevices.txt", strDevice, False)
        End If

        ' Cleared even when nothing was written, so the file is rewritten only after
        ' blnDeviceChnages is set again.
        blnDeviceChnages = False

        ' The same month-to-date defaults as on load.
        mskDateFrom.Text = DateValue("01/" & Month(Date.Today).ToString & "/" & Year(Date.Today).ToString)
        mskDateTo.Text = Format(Date.Today, "dd/MM/yyyy")
        cboDateFormat.SelectedIndex = 0

L0:

        Me.Cursor = Cursors.Default
        Exit Sub
' The error is logged, and control resumes at L0 so the cursor is always reset.
L1:
        LogError(Err.Description, "frmTimeTrackInterface - btnDownload_Click", True)
        Resume L0
    End Sub
End Class
