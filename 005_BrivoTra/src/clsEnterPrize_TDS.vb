''' <summary>
''' Securables values of [EnterPrize Securables Details] rows checked by the attendance, MIS and
''' tools menus; the numbers are those of TPESecurables. Master covers the Tools and Settings
''' commands.
''' </summary>
Module clsEnterPrize_TDS

    Public Enum Securables
        Master = TPESecurables.Tools_Settings
        Attendance_Entry = TPESecurables.EmployeeDailyAttendanceManager
        Attendance_Register = TPESecurables.AttendanceRegister
        Import_Attendance = TPESecurables.ImportAttendance
        MIS_Reports = TPESecurables.MIS_Reports
    End Enum

End Module
