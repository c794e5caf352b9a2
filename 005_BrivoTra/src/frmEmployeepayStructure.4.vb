' Raises the pay of each employee whose increment falls due in a given month and year, and writes
' one new salary detail row per employee. A query first finds each employee's latest salary row
' whose increment key matches that month, leaving out employees who already have a row for the
' month. The form-level PayScale, PayFormula and PaySlab datasets are loaded once and then reused
' as lookup tables. For each candidate, the new basic pay comes from the pay scale, and each
' allowance is recomputed from the newest slab or formula in force on the increment date.
' Deductions are copied, and the row is inserted through a command builder. Candidates with no pay
' scale range are only marked in InrementToGiveManually, for manual handling.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Allowances and Deductions hold column names of the salary detail table. Allowances are
    ''' computed in list order, and each result is written into the new row before the next one is
    ''' computed, so a formula can only use allowances listed before it. InrMonth and InrFY build
    ''' the lookup keys. IncrementDate chooses which slab and formula versions apply. InrIndex
    ''' becomes MonthNo, and strMonthStartDate is the end point of the service-length test.
    ''' </summary>
    Public Sub UpdatePayStructureAccordingToIncrement(ByVal InrMonth As String, ByVal InrFY As String, ByVal Allowances As ArrayList, ByVal Deductions As ArrayList, ByVal IncrementDate As String, ByVal InrIndex As Integer, ByVal strMonthStartDate As String)
        Try
            ' The Finally block sets the cursor back to the default, so it is restored even when a
            ' later step throws.
            Me.Cursor = Cursors.WaitCursor
            Dim adPayStruct, adSlab, adFormula As New SqlDataAdapter
            Dim adIncrements As New SqlDataAdapter
            Dim dsPayStructure, dsSlab, dsFormula, dsIncrement As New DataSet
            Dim intI, intEmp, intRange, intMonth, intJ As Integer
            Dim db3QuarterPayValue, dbSlabOnAlliwance, dbCtc, dbMonthlyCtc, dbPercentContribution, dbAllFrom, dbValue, dbAllTo, dbAllPayable, dbFormulaCtc As Double
            Dim objRange, strFormulaToapply, objSlab As Object
            Dim strPayScaleRange As String
            Dim strBranchWisePayScale, strSlabOnAllowance, strDate As String
            Dim rwPayStructure As DataRow
            Dim dtIncrementDone As New DataTable
            Dim colIncrementDone As New DataColumn
            ' For each employee of this deductor, the inner query keeps only the latest salary
            ' row: the highest AY, then the highest MonthNo within that AY. That row must carry
            ' the requested increment key. Employees who already have a row for this AY and month
            ' are excluded, so running the method twice for the same month does not add a second
            ' row for an employee. Results come back per employee, with AY compared as an integer
            ' and sorted descending.
            StrSql = "Select A.EmployeeId As MasterID,A.Branch,A.JoinDate,A.PhysicallyHandicapped,B.* " &
                "From [EmployeeInfo] A  INNER JOIN (Select T.* From [Deductor Salray Detail] As T  " &
                "Where T.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  T.DeductorId=" & intDeductorId.ToString &
                " And T.IncremenrDuration=@IncrementDuration And T.EmployeeId Not In (" &
                "Select Distinct EmployeeId From [Deductor Salray Detail] Where  DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                "  And DeductorId=" & intDeductorId.ToString & " And AY=@AY " &
                " And Upper(MonthName)=@MonthName)  And AY = " &
                "(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString &
                " And EmployeeID=T.EmployeeID )And MonthNo = (Select Max(MonthNo) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=T.EmployeeID And AY = T.AY )" &
               ") B  On A.EmployeeID=B.EmployeeID Where A.DeductorID=" & intDeductorId.ToString & " Order by A.EmployeeID,Convert(integer,B.AY) Desc,MonthNo Desc"
            CheckDatabaseConnection()
            Dim adIncrementsToDo As New SqlDataAdapter(StrSql, cnTpForms)
            ' The increment key is the upper-cased month name, a hyphen and the first four
            ' characters of InrFY. For example, InrMonth "April" gives "APRIL-" followed by the
            ' start year. This must match the IncremenrDuration text stored on the previous salary
            ' row, which is written near the end of this method.
            adIncrementsToDo.SelectCommand.Parameters.AddWithValue("@IncrementDuration", UCase(InrMonth) & "-" & Strings.Left(InrFY, 4))
            ' Only the first four characters of InrFY are used as AY, both here and when the new
            ' row is written.
            adIncrementsToDo.SelectCommand.Parameters.AddWithValue("@AY", Strings.Left(InrFY, 4))
            adIncrementsToDo.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(InrMonth))
            adIncrementsToDo.Fill(dsIncrement, "IncrementDEtails")
            ' InrementToGiveManually is the very table filled here, not a copy. Its row indexes
            ' therefore line up with intEmp in the loop below, and the IncrementFlag set there
            ' lands on the right employee.
            InrementToGiveManually = dsIncrement.Tables("IncrementDEtails")
            IncrementFlag = New DataColumn("IncrementFlag")
            InrementToGiveManually.Columns.Add(IncrementFlag)
            ' With no candidates nothing else is loaded. InrementToGiveManually is left as an
            ' empty table that still has the IncrementFlag column.
            If dsIncrement.Tables(0).Rows.Count > 0 Then
                ' PayScale, PayFormula and PaySlab are form-level caches. Each is queried only
                ' while it has no tables, so later calls reuse what was loaded first and do not
                ' see database changes until the dataset is emptied elsewhere.
                If PayScale.Tables.Count = 0 Then
                    ' The left join keeps scales that have no branch-wise rows. A scale with
                    ' several branches yields one row per branch, which is why the lookup by name
                    ' below takes the first match.
                    StrSql = "Select A.PayScaleName,A.PayScaleID AS MasterID,A.BasicPay,A.SurchargeApplicable,A.IncrementSlab,A.ScaleColor,A.Payscale," &
                        "B.* " &
                        " From [Pay Scales List] A Left Join  " &
                        "(Select * From [Brancwise Pay Scale] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") B  " &
                        "On A.PayScaleID=B.PayScaleID Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " Order BY A.PayScaleName,B.Branch"
                    ad = Nothing
                    PayScale.Clear()
                    CheckDatabaseConnection()
                    ad = New SqlDataAdapter(StrSql, cnTpForms)
                    ad.Fill(PayScale, "PAYSCALE")
                End If
                If PayFormula.Tables.Count = 0 Then
                    ad = Nothing
                    PayFormula.Clear()
                    ' Formula rows with an empty allowance name are filtered out. The date
                    ' ordering here does not matter for the lookups, because those re-sort by
                    ' FormulaDate themselves.
                    StrSql = "Select * From [Allowance Formulae List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                        & " And Allowance Is Not Null And  Allowance <> '' Order BY FormulaDate,Branch,Allowance"
                    CheckDatabaseConnection()
                    ad = New SqlDataAdapter(StrSql, cnTpForms)
                    ad.Fill(PayFormula, "FormulaList")
                End If
                If PaySlab.Tables.Count = 0 Then
                    ad = Nothing
                    PaySlab.Clear()
                    ' As with formulas, slab rows without an allowance name are excluded. The
                    ' per-allowance lookups re-sort by SlabDate and RowNo.
                    StrSql = "Select * From [Allowance Slabs] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                        " And SlabAlliwance Is Not Null And SlabAlliwance <> ''  Order By SlabDate,Branch,SlabAlliwance"
                    CheckDatabaseConnection()
                    ad = New SqlDataAdapter(StrSql, cnTpForms)
                    ad.Fill(PaySlab, "SlabList")
                End If
                For intEmp = 0 To dsIncrement.Tables(0).Rows.Count - 1
                    rwPayStructure = dsIncrement.Tables(0).Rows(intEmp)
                    ' An employee whose latest row has no pay scale range cannot be raised
                    ' automatically and goes to the Else branch near the end, where it is flagged
                    ' for manual increment.
                    strPayScaleRange = rwPayStructure("PayScaleRange").ToString
                    If Trim(strPayScaleRange) <> "" Then
                        strDate = rwPayStructure("JoinDate").ToString
                        ' DateDiff with the Month interval counts calendar-month boundaries
                        ' crossed, not full months. A join late in one month and a start early in
                        ' the next therefore count as one month. Employees under the required
                        ' service are skipped without a flag.
                        If DateDiff(DateInterval.Month, DateValue(strDate), DateValue(strMonthStartDate)) >= frmOrganisationIndex.CompleteServiceForIncrement Then
                            ' The basic pay from the latest row is the starting point. dbCtc = -1
                            ' means no increment yet, and every later step is gated on dbCtc > 0,
                            ' so any lookup that fails leaves the employee untouched.
                            db3QuarterPayValue = IIf(IsDBNull(rwPayStructure("Basic Pay*")), 0, rwPayStructure("Basic Pay*"))
                            dbCtc = -1
                            strBranchWisePayScale = rwPayStructure("Branch").ToString
                            strSlabOnAllowance = rwPayStructure("IncrementSlab").ToString
                            ' A null HRAApplicable counts as not applicable, which later forces
                            ' the HRA allowance to zero.
                            Dim Hra As Boolean = IIf(IsDBNull(rwPayStructure("HRAApplicable")), False, rwPayStructure("HRAApplicable"))
                            If PayScale.Tables(0).Select("PayScaleName='" & strPayScaleRange & "'").Length > 0 Then
                                ' The Payscale text comes from the pay scale part of the joined
                                ' row, so the first row found for the name gives it regardless of
                                ' branch.
                                objRange = PayScale.Tables(0).Select("PayScaleName='" & strPayScaleRange & "'")(0)("Payscale")
                                If Trim(objRange) <> "" Then
                                    ' Deductor type index 0 uses a fixed-percentage increment
                                    ' capped by the scale's upper bound. Any other type uses a
                                    ' stepped table held in the same Payscale text.
                                    If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                        objRange = Split(objRange, "-")
                                        ' Only a two-part "lower-upper" range is handled here. Any
                                        ' other shape leaves dbCtc at -1 and the employee gets no
                                        ' increment.
                                        If objRange.length = 2 Then
                                            If dsIncrement.Tables(0).Columns.Contains("Grade Pay") Then
                                                dbSlabOnAlliwance = IIf(IsDBNull(rwPayStructure("Grade Pay")), 0, rwPayStructure("Grade Pay"))
                                                If frmOrganisationIndex.FixedIncrementPecent > 0 Then
                                                    ' The percentage applies to basic plus grade pay.
                                                    ' For example, basic 10000 with grade pay 2000 at 3%
                                                    ' gives an increment of 360. Without a Grade Pay
                                                    ' column, or with a zero percentage, dbCtc stays -1.
                                                    dbCtc = (db3QuarterPayValue + dbSlabOnAlliwance) * (frmOrganisationIndex.FixedIncrementPecent / 100)
                                                End If
                                            End If
                                            If dbCtc > 0 Then
                                                ' The rounded new basic must stay strictly below the
                                                ' upper bound in objRange(1). For example, with
                                                ' range "5200-20200", a new basic of 10360 passes,
                                                ' while one reaching 20200 or more cancels the
                                                ' increment.
                                                If RoundToNearest10(db3QuarterPayValue + dbCtc) < Val(objRange(1)) Then
                                                    dbCtc = db3QuarterPayValue + RoundToNearest10(dbCtc)
                                                Else
                                                    dbCtc = -1
                                                End If
                                            End If
                                        End If
                                    Else
                                        objRange = Split(objRange, "-")
                                        ' From index 1 on, each value is taken as an increment
                                        ' amount and the next value as the threshold basic must be
                                        ' below. For example, with "5000-100-6000-150-8000", a
                                        ' basic of 5500 gets 100 (below 6000) and a basic of 7000
                                        ' gets 150 (below 8000). A basic of 8000 or more matches
                                        ' nothing and gets no increment.
                                        For intRange = 1 To objRange.length - 2
                                            If db3QuarterPayValue < Val(objRange(intRange + 1)) Then
                                                dbCtc = Val(objRange(intRange))
                                                Exit For
                                            End If
                                        Next
                                    End If
                                    If dbCtc > 0 Then
                                        adSlab = Nothing
                                        ' The datasets are cleared and re-queried for each
                                        ' employee, so a row from one employee is never sent again
                                        ' with the next employee's Update.
                                        dsSlab.Clear()
                                        dtIncrementDone.Clear()
                                        ' The query returns no rows because the candidate query
                                        ' excluded employees with a row for this month. It is
                                        ' filled anyway to give dtIncrementDone its schema and to
                                        ' give the command builder its source command.
                                        StrSql = "Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                                            & " And DeductorId=" & intDeductorId.ToString & " And  EmployeeId=" & rwPayStructure("MasterID").ToString _
                                            & " And AY=@AY And Upper(MonthName)=@MonthName"
                                        CheckDatabaseConnection()
                                        adSlab = New SqlDataAdapter(StrSql, cnTpForms)
                                        adSlab.SelectCommand.Parameters.AddWithValue("@AY", Strings.Left(InrFY, 4))
                                        adSlab.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(InrMonth))
                                        adSlab.Fill(dsSlab, "IncrementToDone")
                                        dtIncrementDone = dsSlab.Tables("IncrementToDone")
                                        ' The new row is built in memory and only added to the
                                        ' table after all columns are set, just before the Update.
                                        Dim rwIncrementDone As DataRow = dtIncrementDone.NewRow()
                                        Dim strSlabCondition As String
                                        ' Math.Round without digits rounds to a whole number, and
                                        ' midpoints go to the even neighbour. For example, a basic
                                        ' of 5500 with a step of 100 becomes 5600.
                                        dbMonthlyCtc = IIf(frmOrganisationIndex.cbodeductorType.SelectedIndex = 0, dbCtc, Math.Round(db3QuarterPayValue + dbCtc))
                                        ' The new basic is stored first, because every allowance
                                        ' formula below is evaluated against this row and may
                                        ' refer to Basic Pay*.
                                        rwIncrementDone("Basic Pay*") = dbMonthlyCtc
                                        For intI = 0 To Allowances.Count - 1
                                            ' These values are reset for each allowance, so
                                            ' nothing from the previous allowance's lookup leaks
                                            ' into the next. dbValue is the exception: it is not
                                            ' reset.
                                            dbFormulaCtc = 0.0
                                            strFormulaToapply = ""
                                            dbPercentContribution = 0.0
                                            objSlab = Nothing
                                            intMonth = 0
                                            dbAllPayable = 0.0
                                            ' The branch-independent rules apply when the office
                                            ' is "Stand Alone" or when FeaturesCollection has no
                                            ' row whose FeatureID equals EncryptString("2").
                                            ' Otherwise only slabs and formulas for the employee's
                                            ' branch are considered. In both cases a slab takes
                                            ' priority over a formula for the same allowance.
                                            If frmOrganisationIndex.cboOfficeType.Text = "Stand Alone" Or FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length = 0 Then
                                                ' Only slab rows effective on or before the
                                                ' increment date count. Sorting by SlabDate
                                                ' descending puts the newest version first, so its
                                                ' SlabOnAllowance formula supplies the value the
                                                ' slab bands are compared against.
                                                If PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "'").Length > 0 Then
                                                    strFormulaToapply = PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate <='" + DateValue(IncrementDate) + "'", "SlabDate DESC")(0)("SlabOnAllowance").ToString
                                                    dbPercentContribution = 0.0
                                                    ' objSlab keeps every qualifying row in
                                                    ' newest-first, RowNo order. MaxSlabCount from the
                                                    ' first row limits how many of them the band loop
                                                    ' below examines. A null count gives zero and skips
                                                    ' the loop, so the allowance ends up zero.
                                                    objSlab = PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "'", "SlabDate DESC,RowNo ASC")
                                                    intMonth = IIf(IsDBNull(PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount")), 0, PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount"))
                                                ElseIf PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "' And FormulaDate<='" + DateValue(IncrementDate) + "'").Length > 0 Then
                                                    ' With no slab, the newest formula on or before the
                                                    ' increment date is used, together with its
                                                    ' percentage, which may be zero.
                                                    strFormulaToapply = PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "' And FormulaDate<='" + DateValue(IncrementDate) + "'", "FormulaDate DESC")(0)("Formula")
                                                    dbPercentContribution = PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "' And FormulaDate<='" + DateValue(IncrementDate) + "'", "FormulaDate DESC")(0)("PercentContribution")
                                                End If
                                            ElseIf FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                                ' This is the same slab lookup as above, restricted
                                                ' to the employee's branch, so a branch with no slab
                                                ' falls through to branch formulas and never to
                                                ' branch-independent ones.
                                                If PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "' And Branch='" + strBranchWisePayScale + "'").Length > 0 Then
                                                    strFormulaToapply = PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate <='" + DateValue(IncrementDate) + "' And Branch='" + strBranchWisePayScale + "'", "SlabDate DESC")(0)("SlabOnAllowance").ToString
                                                    dbPercentContribution = 0.0
                                                    ' As in the non-branch lookup, rows are tried in
                                                    ' ascending RowNo, so the open-ended last-row rule
                                                    ' falls on the same row.
                                                    objSlab = PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "' And Branch='" + strBranchWisePayScale + "'", "SlabDate DESC,RowNo ASC")
                                                    intMonth = IIf(IsDBNull(PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "' And Branch='" + strBranchWisePayScale + "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount")), 0, PaySlab.Tables(0).Select("SlabAlliwance='" + Allowances(intI) + "' And SlabDate<='" + DateValue(IncrementDate) + "' And Branch='" + strBranchWisePayScale + "'", "SlabDate DESC,RowNo ASC")(0)("MaxSlabCount"))
                                                ElseIf PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "' And Branch='" + strBranchWisePayScale + "'  And FormulaDate<='" + DateValue(IncrementDate) + "'").Length > 0 Then
                                                    ' This is the branch-restricted formula lookup,
                                                    ' again taking the newest version on or before the
                                                    ' increment date.
                                                    strFormulaToapply = PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "'  And Branch='" + strBranchWisePayScale + "' And FormulaDate<='" + DateValue(IncrementDate) + "'", "FormulaDate DESC")(0)("Formula")
                                                    dbPercentContribution = PayFormula.Tables(0).Select("Allowance='" + Allowances(intI) + "' And Branch='" + strBranchWisePayScale + "' And FormulaDate<='" + DateValue(IncrementDate) + "'", "FormulaDate DESC")(0)("PercentContribution")
                                                End If
                                            End If
                                            If strFormulaToapply <> "" Then
                                                ' Formula text is stored as tokens separated by
                                                ' three spaces. CalculateAllowanceForIncrement
                                                ' evaluates the tokens against the new row, so it
                                                ' sees the new basic and the allowances already
                                                ' computed.
                                                strFormulaToapply = Split(strFormulaToapply, Space(3))
                                                dbFormulaCtc = frmEmployeeIndex.CalculateAllowanceForIncrement(strFormulaToapply, 0, rwIncrementDone, 0)
                                            End If
                                            ' A percentage applies to the formula result when that
                                            ' is positive, otherwise to the new basic. For
                                            ' example, 50% with no formula and a basic of 10360
                                            ' gives 5180. The result is rounded to two decimals.
                                            If dbPercentContribution > 0 Then
                                                If dbFormulaCtc > 0 Then
                                                    dbFormulaCtc = Math.Round(dbFormulaCtc * dbPercentContribution / 100, 2)
                                                Else
                                                    dbFormulaCtc = Math.Round(dbMonthlyCtc * dbPercentContribution / 100, 2)
                                                End If
                                                ' The dearness allowance percentage is kept in
                                                ' dbValue, which is not reset per allowance or per
                                                ' employee. The transport allowance step below uses
                                                ' it, so dearness allowance should come before
                                                ' transport allowance in Allowances.
                                                If UCase(Allowances(intI)) = "DEARNESS ALLOWANCE" Then dbValue = dbPercentContribution
                                            End If
                                            If objSlab IsNot Nothing Then
                                                ' The slab bands are tried in order, and the first
                                                ' band whose test passes sets dbAllPayable and
                                                ' leaves the loop. If none pass, the payable amount
                                                ' stays zero.
                                                For intJ = 0 To intMonth - 1
                                                    strSlabCondition = IIf(IsDBNull(objSlab(intJ)("AlternateCodnBoleanOperator")), "", objSlab(intJ)("AlternateCodnBoleanOperator"))
                                                    ' A band with an alternate condition evaluates its
                                                    ' own AlternateFormula into dbAllFrom and compares
                                                    ' it with OtherCompareValue in dbAllTo.
                                                    If Trim(strSlabCondition) <> "" Then
                                                        strFormulaToapply = objSlab(intJ)("AlternateFormula").ToString
                                                        strFormulaToapply = Split(strFormulaToapply, Space(3))
                                                        dbAllFrom = frmEmployeeIndex.CalculateAllowanceForIncrement(strFormulaToapply, 0, rwIncrementDone, 0)
                                                        dbAllTo = IIf(IsDBNull(objSlab(intJ)("OtherCompareValue")), 0, objSlab(intJ)("OtherCompareValue"))
                                                        ' The condition becomes space-separated text of the
                                                        ' form "AND 4200 < 5000": boolean operator, computed
                                                        ' value, comparison operator, compare value. Token 0
                                                        ' and token 2 are read below.
                                                        strSlabCondition = strSlabCondition & Space(1) & dbAllFrom.ToString
                                                        strSlabCondition = strSlabCondition + Space(1) + IIf(IsDBNull(objSlab(intJ)("AlternateCompareOperator")), "", objSlab(intJ)("AlternateCompareOperator"))
                                                        strSlabCondition = strSlabCondition & Space(1) & IIf(IsDBNull(objSlab(intJ)("OtherCompareValue")), 0, objSlab(intJ)("OtherCompareValue")).ToString
                                                    End If
                                                    ' The last band examined is open-ended: it only
                                                    ' needs the slab value to reach AllFrom. Earlier
                                                    ' bands also require the value to be no more than
                                                    ' AllTo.
                                                    If intJ = intMonth - 1 And dbFormulaCtc >= objSlab(intJ)("AllFrom") Then
                                                        strFormulaToapply = Split(strSlabCondition, Space(1))
                                                        If strFormulaToapply.length > 1 Then
                                                            ' Token 0 chooses how the band test combines with
                                                            ' the alternate comparison. An unrecognised operator
                                                            ' matches nothing, and the loop moves on.
                                                            Select Case UCase(strFormulaToapply(0).ToString)
                                                                Case "AND"
                                                                    Select Case strFormulaToapply(2).ToString
                                                                        Case "<"
                                                                            ' With AND, the band and the alternate comparison
                                                                            ' must both hold. For example, for "AND 4200 < 5000"
                                                                            ' with a slab value at or above AllFrom, 4200 < 5000
                                                                            ' passes and AllPayable is taken.
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom < dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "<="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom <= dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case ">"
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom > dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case ">="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom >= dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom = dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "<>"
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbAllFrom <> dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                    End Select
                                                                Case "OR"
                                                                    Select Case strFormulaToapply(2).ToString
                                                                        Case "<"
                                                                            ' With OR, either the band test or the alternate
                                                                            ' comparison is enough to take this band's
                                                                            ' AllPayable.
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom < dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "<="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom <= dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case ">"
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom > dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case ">="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom >= dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "="
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom = dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                        Case "<>"
                                                                            If (dbFormulaCtc >= objSlab(intJ)("AllFrom") Or dbAllFrom <> dbAllTo) Then
                                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                Exit For
                                                                            End If
                                                                    End Select
                                                            End Select
                                                        Else
                                                            ' With no alternate condition on the last band,
                                                            ' reaching AllFrom is enough. A null AllPayable
                                                            ' counts as zero.
                                                            dbAllPayable = IIf(IsDBNull(objSlab(intJ)("AllPayable")), 0, objSlab(intJ)("AllPayable"))
                                                            Exit For
                                                        End If
                                                    Else
                                                        ' Intermediate bands are closed on both ends. For
                                                        ' example, bands 0–5000 paying 300 and 5001–10000
                                                        ' paying 500, followed by an open band from 10001
                                                        ' paying 800, give 500 for a slab value of 7000 and
                                                        ' 800 for 12000.
                                                        If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") Then
                                                            strFormulaToapply = Split(strSlabCondition, Space(1))
                                                            If strFormulaToapply.length > 1 Then
                                                                Select Case UCase(strFormulaToapply(0).ToString)
                                                                    Case "AND"
                                                                        Select Case strFormulaToapply(2).ToString
                                                                            Case "<"
                                                                                ' These AND cases repeat the closed band test
                                                                                ' together with the alternate comparison.
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom < dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "<="
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom <= dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case ">"
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom > dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case ">="
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom >= dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "="
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom = dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "<>"
                                                                                If dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo") _
                                                                                    And dbAllFrom <> dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                        End Select
                                                                    Case "OR"
                                                                        Select Case strFormulaToapply(2).ToString
                                                                            Case "<"
                                                                                ' With OR, the alternate comparison alone can select
                                                                                ' an intermediate band even when the slab value lies
                                                                                ' outside it.
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom < dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "<="
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom <= dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case ">"
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom > dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case ">="
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom >= dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "="
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom = dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                            Case "<>"
                                                                                If (dbFormulaCtc >= objSlab(intJ)("AllFrom") And dbFormulaCtc <= objSlab(intJ)("AllTo")) _
                                                                                    Or dbAllFrom <> dbAllTo Then
                                                                                    dbAllPayable = objSlab(intJ)("AllPayable")
                                                                                    Exit For
                                                                                End If
                                                                        End Select
                                                                End Select
                                                            Else
                                                                ' With no alternate condition, falling inside the
                                                                ' band is enough.
                                                                dbAllPayable = objSlab(intJ)("AllPayable")
                                                                Exit For
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                                ' For deductor type 0, the transport allowance is
                                                ' raised by the dearness allowance percentage
                                                ' recorded earlier. A physically handicapped
                                                ' employee's amount is doubled first. For example,
                                                ' 800 at 50% gives 1200, or 2400 when doubled.
                                                If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 And UCase(Allowances(intI)) = "TRANSPORT ALLOWANCE" And dbValue > 0 Then
                                                    If IIf(IsDBNull(rwPayStructure("PhysicallyHandicapped")), False, rwPayStructure("PhysicallyHandicapped")) = True Then
                                                        dbAllPayable *= 2
                                                    End If
                                                    dbAllPayable *= 1.0 + (dbValue / 100.0)
                                                End If
                                                ' When a slab applies, its payable amount replaces
                                                ' any formula or percentage value computed above.
                                                dbFormulaCtc = dbAllPayable
                                            End If
                                            ' HRA is forced to zero for employees not marked as
                                            ' HRA applicable, whatever the rules computed.
                                            If UCase(Allowances(intI)) = "HRA" And Not Hra Then dbFormulaCtc = 0
                                            ' When no slab or formula applied and there is no
                                            ' percentage, the allowance is carried over unchanged
                                            ' from the employee's previous row, with null as zero.
                                            If strFormulaToapply.length <= 0 And dbPercentContribution = 0 Then
                                                dbFormulaCtc = IIf(IsDBNull(rwPayStructure(Allowances(intI))), 0, rwPayStructure(Allowances(intI)))
                                            End If
                                            rwIncrementDone(Allowances(intI)) = dbFormulaCtc
                                        Next
                                        ' Deductions are not recalculated. Each is copied from the
                                        ' previous row, with null as zero.
                                        For intI = 0 To Deductions.Count - 1
                                            rwIncrementDone(Deductions(intI)) = IIf(IsDBNull(rwPayStructure(Deductions(intI))), 0, rwPayStructure(Deductions(intI)))
                                        Next
                                        rwIncrementDone("IncrementSlab") = strSlabOnAllowance
                                        ' SalaryIncrementDuration turns the slab, month and year
                                        ' into the new row's IncremenrDuration. The candidate
                                        ' query at the top matches on that value in a later run.
                                        strSlabOnAllowance = SalaryIncrementDuration(strSlabOnAllowance, 0, InrMonth, InrFY)
                                        rwIncrementDone("IncremenrDuration") = strSlabOnAllowance
                                        rwIncrementDone("DeductorAssesseeNo") = intDeductorAssesseeNo
                                        rwIncrementDone("DeductorId") = intDeductorId
                                        rwIncrementDone("EmployeeId") = rwPayStructure("MasterID")
                                        ' The AY, MonthName and MonthNo written here are what the
                                        ' candidate query checks to exclude this employee if the
                                        ' same month is run again.
                                        rwIncrementDone("AY") = Strings.Left(InrFY, 4)
                                        rwIncrementDone("MonthName") = InrMonth
                                        rwIncrementDone("MonthNo") = InrIndex
                                        rwIncrementDone("PayScaleRange") = rwPayStructure("PayScaleRange")
                                        ' Nullable flags and amounts from the previous row default
                                        ' to False or zero. HRAApplicable is copied as-is,
                                        ' including a null.
                                        rwIncrementDone("RentedHouse") = IIf(IsDBNull(rwPayStructure("RentedHouse")), False, rwPayStructure("RentedHouse"))
                                        rwIncrementDone("RentPaidPerMonth") = IIf(IsDBNull(rwPayStructure("RentPaidPerMonth")), 0, rwPayStructure("RentPaidPerMonth"))
                                        rwIncrementDone("PayGrade") = rwPayStructure("PayGrade").ToString
                                        rwIncrementDone("HRAApplicable") = rwPayStructure("HRAApplicable")
                                        rwIncrementDone("SurchargeApplicable") = IIf(IsDBNull(rwPayStructure("SurchargeApplicable")), 0, rwPayStructure("SurchargeApplicable"))
                                        dtIncrementDone.Rows.Add(rwIncrementDone)
                                        Dim cbUpdator As New SqlCommandBuilder
                                        ' The command builder derives the INSERT from adSlab's
                                        ' select command. Update then sends the single added row,
                                        ' so each employee is saved on its own as soon as it is
                                        ' processed.
                                        cbUpdator = New SqlCommandBuilder(adSlab)
                                        adSlab.Update(dsSlab, "IncrementToDone")
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' Only employees without a pay scale range are flagged. Those skipped for
                        ' service length or a failed lookup keep a null flag.
                        InrementToGiveManually.Rows(intEmp)("IncrementFlag") = 1
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception ends the whole run. Employees already processed keep their inserted
            ' rows, and later candidates are not handled.
            LogError(ex.Message, "UpdatePayStructureAccordingToIncrement", True)
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
        Finally
            ' The shared SQL text and command are cleared, and the shared reader is closed if it
            ' is set, so later code on the form does not reuse them.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
