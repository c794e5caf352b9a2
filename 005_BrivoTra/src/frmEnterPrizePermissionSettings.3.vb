' When a permission level is picked in the combo box, the grid is filled with that level's ticks
' from the [EnterPrize Securables Details] table. Column 2 is ticked for read-write and column 3
' for read-only. The handler clears the grid's value columns, queries every stored row for the
' level, and maps each Securables value to a fixed grid row. A level with no stored rows is first
' seeded with a read-only default row for each securable from -1 to 58. The query then runs again
' by jumping back to a label. The SQL text, command, reader and connection are shared form fields
' that are assigned here and released in the Finally block.
Imports TaxProUpdate
Imports excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail
Imports PrideTor
Imports System.ComponentModel
Imports BrivoTra.Common
Imports BrivoTra.LibVariables
Imports Newtonsoft.Json
Imports System.Web.Services.Protocols
Imports BrivoTra.TaxProSoapClient
Partial Public Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each change of selection in the level combo. The grid afterwards shows only what the
    ''' table holds for that level, because cells are only ever set True and never set False.
    ''' </summary>
    Private Sub cboPermissionLevels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPermissionLevels.SelectedIndexChanged
        Try
            ' Leaves the grid as it is when no item is selected, the text is blank, or the form's
            ' load flag is still True. This keeps the act of filling the combo during load from
            ' triggering queries or seeding. Or evaluates all three tests, which does no harm
            ' because none of them has side effects.
            If cboPermissionLevels.SelectedIndex = -1 Or cboPermissionLevels.Text = "" Or blnFormLoadInprogress = True Then Exit Sub
            ' Clears cell values, but not formatting, from column 2 onward on every row. This is
            ' needed because the loop below only ever writes True. Without the clear, ticks left
            ' from the previously selected level would stay on screen beside the new level's
            ' ticks. Columns 0 and 1 keep their contents.
            sprLevelPermissions_Sheet1.ClearRange(0, 2, sprLevelPermissions_Sheet1.RowCount, sprLevelPermissions_Sheet1.ColumnCount, True)
' Jump target that is reached a second time after an empty level has been seeded. The newly
' inserted rows are then read back through the same mapping code instead of a separate path.
LoadLevelPermissions:
            ' The level is matched without regard to case, because the stored AccessLevel is
            ' uppercased and compared with an uppercased parameter, so rows saved as "Manager" or
            ' "MANAGER" both match. Rows whose Securables is null or zero are filtered out, which
            ' also drops the 0 row that seeding inserts.
            StrSql = "Select Securables,ReadWrite,ReadOnly,AccessLevel From [EnterPrize Securables Details] Where Upper(AccessLevel)=@AccessLevel And Securables Is Not Null And Securables <> 0 Order By Securables"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' UCase on the parameter pairs with Upper(AccessLevel) in the query; removing either
            ' side would make the match depend on case.
            sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", UCase(cboPermissionLevels.Text))
            ' A CommandTimeout of 0 lets the query run with no time limit, so a slow server blocks
            ' the UI thread rather than raising a timeout.
            sqlCmdTPForms.CommandTimeout = 0
            ' The reader occupies the shared connection. Without multiple active result sets, it
            ' has to be closed before another command runs on cnTpForms, which is why the seeding
            ' branch closes it first.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            ' HasRows chooses between mapping and seeding. Any stored row for the level takes the
            ' mapping branch, even one whose Securables value matches no Case, so a level is
            ' seeded only when it has no rows at all.
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    ' The Securables column value is compared late-bound against the enum members.
                    ' A value matching none of them changes nothing in the grid. If two rows carry
                    ' the same securable with different flags, both column 2 and column 3 can end
                    ' up ticked for that grid row.
                    Select Case sqlReaderTPForms("Securables")
                        ' Each Case uses the same pattern. A DBNull flag is turned into False
                        ' through IIf before the comparison with True, because comparing DBNull
                        ' itself with True would raise a cast error. ReadWrite is tested first and
                        ' ReadOnly only through ElseIf, so a row with both flags set ticks only
                        ' column 2. A row with neither flag leaves both cells cleared.
                        Case TPESecurables.OrganisationDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                ' Grid row 1 is the first row this handler writes. Row 0 is never
                                ' written, so it keeps whatever the clear left in it.
                                sprLevelPermissions_Sheet1.Cells(1, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(1, 3).Value = True
                            End If
                        Case TPESecurables.OrganisationSettings
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(2, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(2, 3).Value = True
                            End If
                        ' Rows 1 through 9 are filled by consecutive securables. Reordering these
                        ' Case blocks has no effect, because each block writes a fixed cell and
                        ' only writes True.
                        Case TPESecurables.OrgPFESICReg
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(3, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(3, 3).Value = True
                            End If
                        Case TPESecurables.OrgPTRegDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(4, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(4, 3).Value = True
                            End If
                        Case TPESecurables.TDSAuthority
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(5, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(5, 3).Value = True
                            End If
                        Case TPESecurables.SalaryStructure
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(6, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(6, 3).Value = True
                            End If
                        Case TPESecurables.HolidayControl
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(7, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(7, 3).Value = True
                            End If
                        Case TPESecurables.ShiftControl
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(8, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(8, 3).Value = True
                            End If
                        Case TPESecurables.ShiftRotationCOntrol
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(9, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(9, 3).Value = True
                            End If
                        ' The mapping skips from row 9 to row 11, so row 10 receives no tick from
                        ' any securable. Rows 17, 20, 23, 26, 34, 40, 43, 47, 53 and 56 are
                        ' skipped in the same way further down.
                        Case TPESecurables.EmployeeDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(11, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(11, 3).Value = True
                            End If
                        Case TPESecurables.PaymentSummary
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(12, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(12, 3).Value = True
                            End If
                        Case TPESecurables.PaymentAndBankDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(13, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(13, 3).Value = True
                            End If
                        Case TPESecurables.AdvanceLoanOT
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(14, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(14, 3).Value = True
                            End If
                        Case TPESecurables.LIC_Others
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(15, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(15, 3).Value = True
                            End If
                        Case TPESecurables.EmpPFESICReg
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(16, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(16, 3).Value = True
                            End If
                        ' Row 17 is skipped here, so deductee entries start at row 18.
                        Case TPESecurables.DeducteeDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(18, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(18, 3).Value = True
                            End If
                        Case TPESecurables.DeducteeTransaction
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(19, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(19, 3).Value = True
                            End If
                        ' Row 20 receives no tick, so purchaser entries start at row 21.
                        Case TPESecurables.PurchaserDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(21, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(21, 3).Value = True
                            End If
                        Case TPESecurables.PurchaserTransaction
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(22, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(22, 3).Value = True
                            End If
                        ' Row 23 is left unwritten, so this securable lands on row 24.
                        Case TPESecurables.OtherClientDetails '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(24, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(24, 3).Value = True
                            End If
                        Case TPESecurables.Tools_Settings '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(25, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(25, 3).Value = True
                            End If
                        ' Row 26 is left unwritten, and the attendance block occupies rows 27
                        ' through 33, with rows 31 and 39 both driven by LeaveManagement.
                        Case TPESecurables.AttendanceCodes '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(27, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(27, 3).Value = True
                            End If
                        Case TPESecurables.AttendanceManagerDisplay
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(28, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(28, 3).Value = True
                            End If
                        Case TPESecurables.EmployeeDailyAttendanceManager
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(29, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(29, 3).Value = True
                            End If
                        Case TPESecurables.RequestApproval
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(30, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(30, 3).Value = True
                            End If
                        Case TPESecurables.LeaveManagement
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                ' LeaveManagement ticks both row 31 and row 39 from a single
                                ' stored row, so those two grid rows always load with the same
                                ' setting. Row 39 is written by no other securable.
                                sprLevelPermissions_Sheet1.Cells(31, 2).Value = True
                                sprLevelPermissions_Sheet1.Cells(39, 2).Value = True '23.0.0.3
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(31, 3).Value = True
                                sprLevelPermissions_Sheet1.Cells(39, 3).Value = True '23.0.0.3
                            End If
                        Case TPESecurables.AttendanceRegister
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(32, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(32, 3).Value = True
                            End If
                        Case TPESecurables.ImportAttendance
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(33, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(33, 3).Value = True
                            End If
                        ' Row 34 is skipped, so PayScale starts the block at row 35.
                        Case TPESecurables.PayScale
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(35, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(35, 3).Value = True
                            End If
                        Case TPESecurables.TDSDetails
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                ' TDSDetails drives both row 36 and row 41. Row 41 has no
                                ' securable of its own in this mapping, so its state always
                                ' mirrors row 36 when loaded.
                                sprLevelPermissions_Sheet1.Cells(36, 2).Value = True
                                sprLevelPermissions_Sheet1.Cells(41, 2).Value = True '23.0.0.3
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(36, 3).Value = True
                                sprLevelPermissions_Sheet1.Cells(41, 3).Value = True '23.0.0.3
                            End If
                        Case TPESecurables.ManualAttedanceRegister
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(37, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(37, 3).Value = True
                            End If
                        Case TPESecurables.AttendanceAndPayment
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(38, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(38, 3).Value = True
                            End If
                        ' SalaryTDSComputation writes rows 42 and 46 together, so row 46 depends
                        ' entirely on this securable. Row 43 stays unwritten between this case and
                        ' the next.
                        Case TPESecurables.SalaryTDSComputation '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(42, 2).Value = True '23.0.0.3
                                sprLevelPermissions_Sheet1.Cells(46, 2).Value = True '23.0.0.3
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(42, 3).Value = True '23.0.0.3
                                sprLevelPermissions_Sheet1.Cells(46, 3).Value = True '23.0.0.3
                            End If
                        ' This securable takes row 44, and TCSComputation follows on row 45,
                        ' before the paired row 46 written above.
                        Case TPESecurables.TDSOtherThanSalaryComputation '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(44, 2).Value = True '23.0.0.3
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(44, 3).Value = True '23.0.0.3
                            End If
                        Case TPESecurables.TCSComputation '23.0.0.3
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(45, 2).Value = True '23.0.0.3
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(45, 3).Value = True '23.0.0.3
                            End If
                        ' Row 47 is skipped, and rows 48 through 52 follow in order.
                        Case TPESecurables.IT_Organisation
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(48, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(48, 3).Value = True
                            End If
                        Case TPESecurables.IT_Employee
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(49, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(49, 3).Value = True
                            End If
                        Case TPESecurables.IT_Deductee
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(50, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(50, 3).Value = True
                            End If
                        Case TPESecurables.IT_Purchaser
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(51, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(51, 3).Value = True
                            End If
                        Case TPESecurables.IT_Other
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(52, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(52, 3).Value = True
                            End If
                        ' Row 53 is skipped before rows 54 and 55.
                        Case TPESecurables.SVT_Organisation
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(54, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(54, 3).Value = True
                            End If
                        Case TPESecurables.SVT_OtherClient
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(55, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(55, 3).Value = True
                            End If
                        ' Row 56 is skipped. Rows 57 through 59 end the mapping, with 59 as the
                        ' last grid row this handler writes.
                        Case TPESecurables.MIS_Reports
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(57, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(57, 3).Value = True
                            End If
                        Case TPESecurables.TDS_Reports
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(58, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(58, 3).Value = True
                            End If
                        Case TPESecurables.PF_SummaryReport
                            If IIf(IsDBNull(sqlReaderTPForms("ReadWrite")) = True, False, sqlReaderTPForms("ReadWrite")) = True Then
                                sprLevelPermissions_Sheet1.Cells(59, 2).Value = True
                            ElseIf IIf(IsDBNull(sqlReaderTPForms("ReadOnly")) = True, False, sqlReaderTPForms("ReadOnly")) = True Then
                                sprLevelPermissions_Sheet1.Cells(59, 3).Value = True
                            End If
                    End Select
                End While
            Else
                ' The reader is closed before the insert batch, because the same connection cannot
                ' run ExecuteNonQuery while a reader is open on it without multiple active result
                ' sets.
                sqlReaderTPForms.Close()
                ' StrSql is reset so the loop below can tell the first statement apart from the
                ' later ones.
                StrSql = ""
                ' This builds one batch of 60 INSERT statements for securables -1 through 58. Each
                ' row defaults to ReadWrite 0 and ReadOnly 1, so a new level starts as read-only
                ' for every securable in that range. A securable added with a value above 58 would
                ' not be seeded for new levels unless this upper bound is raised.
                For intCtr As Integer = -1 To 58
                    ' The first statement is taken as it is, and every later one is added after a
                    ' vbCrLf. SQL Server runs the line-separated statements as one batch sharing
                    ' the single @AccessLevel parameter.
                    If StrSql = "" Then
                        ' Only the loop counter is concatenated into the SQL, as integer text. The
                        ' level name itself always travels through the parameter.
                        StrSql = "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & intCtr.ToString & ",0,1)"
                    Else
                        StrSql = StrSql & vbCrLf & "Insert Into [EnterPrize Securables Details](AccessLevel,Securables,ReadWrite,ReadOnly) Values (@AccessLevel," & intCtr.ToString & ",0,1)"
                    End If
                Next
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' The level is stored in the combo's own casing rather than uppercased. The re-run
                ' select still finds these rows because it compares Upper(AccessLevel) with UCase
                ' of the text.
                sqlCmdTPForms.Parameters.AddWithValue("@AccessLevel", cboPermissionLevels.Text)
                sqlCmdTPForms.CommandTimeout = 0
                ' All 60 inserts run in one round trip. If any of them fails, the exception goes
                ' to Catch and the jump below is never reached, so the grid stays cleared.
                sqlCmdTPForms.ExecuteNonQuery()
                ' The select runs again on the new rows. For an empty level, 60 rows are inserted,
                ' and the re-query returns 59 of them because the 0 row is filtered. Each of those
                ' rows has ReadWrite 0 and ReadOnly 1, so every mapped securable in the -1 to 58
                ' range gets its column 3 cell ticked. Since rows now exist, HasRows is True and
                ' the seeding branch is not entered again.
                GoTo LoadLevelPermissions
            End If
keepExit:
            ' This closes the reader after the mapping loop has consumed every row, which frees
            ' the shared connection for other handlers.
            sqlReaderTPForms.Close()
            ' Focus moves to the grid so the user can edit the ticks right after choosing a level.
            sprLevelPermissions.Focus()
        Catch ex As Exception
            ' Any failure is logged and the handler returns. Ticks written before the failure stay
            ' in the grid, so the grid can show a partial set for the level.
            Errors.LogError(ex.Message, "cboUserList_SelectedIndexChanged", True)
        Finally
            ' The shared SQL text and command fields are cleared whether the handler succeeds or
            ' fails, so later code cannot reuse this command by accident.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader is closed here as well, which covers exceptions raised while it was still
            ' open. The IsNot Nothing check guards a call where no reader was ever created.
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If

        End Try
    End Sub

End Class
