Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.IO.StringWriter
Imports BrivoTra.BrivoTra.TPBL
Imports TaxProUpdate
Imports TaxProUpdate.TaxProGenFileUpdate
Imports BrivoTra.SendSMS
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Security.Cryptography
Imports FarPoint.Excel

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Other Functions"

    ''' <summary>
    ''' Evaluates a formula for one employee and month and returns its value as a Double. Tokens are
    ''' read left to right from index I, with no operator precedence, so each operator applies its
    ''' operand to the running total at once. A "(" starts a recursive call on the same tokens, and
    ''' the matching ")" returns the group value and its index through intPos. Operands are numbers,
    ''' names with a dated row in dsFormula, or column names in dsPAYScale. For example, "Basic Pay*
    ''' +   500   *   2" with a Basic Pay* of 10000 gives (10000 + 500) * 2 = 21000, not 11000.
    ''' </summary>
    Private Function ComputeAllowanceSlab(ByVal AllowanceSlabFormula As String, ByVal I As Integer, ByVal lnEmployeeID As Long, _
                                            ByVal Imonth As Integer, ByVal strFy As String, ByVal strFormulaDefinitionCondition As String, Optional ByRef intPos As Int32 = 0, _
                                                            Optional ByVal strFilter As String = "", Optional ByVal strSortOrder As String = "", Optional ByVal dblPresentDays As Double = 0, Optional ByVal dblWorkingDays As Double = 30) As Double
        ' Any runtime error skips only the failing statement. When a Select(...)(0) finds no row,
        ' the assignment is skipped and the target keeps its earlier value. dblSalaryTotal is
        ' cleared for each token, so a failed lookup leaves it at 0.
        On Error Resume Next
        ' The running total starts at 0, so a formula that opens with an operator, such as "+
        ' 500", gives 500. An operand with no operator before it overwrites this value, and the
        ' operator branches combine their operand with it.
        Dim dblReturnValue As Double
        ' The separator is exactly three spaces, so single-spaced operators stay joined to their
        ' operands as one token. An empty formula splits into one empty token.
        Dim arr = Split(AllowanceSlabFormula, Space(3))
        ' Holds the amount read for the current token from a pay-scale column, after the AllType
        ' month rules have kept it or set it to 0.
        Dim dblSalaryTotal As Double
        ' Holds the operand name while it is used as the dsFormula Allowance key, the dsPAYScale
        ' column name and the dsSalaryStructure SalaryDetails key.
        Dim stAllowance As String
        Dim stSalaryType As String
        Dim stFormulaFlag As String

        While I <= arr.Length - 1
            ' Without this reset, a failed pay-scale lookup for this token would reuse the amount
            ' read for the previous token.
            dblSalaryTotal = 0

            ' Each operator token reads its operand from the next token, at I + 1. Any token that
            ' is not an operator or a ")" reaches Case Else as an operand with no operator before
            ' it. The matching is on exact text, so an operator joined to its neighbour by fewer
            ' than three spaces becomes part of an operand name instead.
            Select Case arr(I)
                ' A "(" handled here is the first token or comes right after a closed group, and
                ' its value is added to the total. For example, "(   100   +   50   )   *   2"
                ' gives 150 from the group and then 300 after the "*".
                Case "("
                    ' The group starts at I + 1. The nested call reports the index of its closing
                    ' ")" through intPos. The group value is added to the running total.
                    dblReturnValue = dblReturnValue + ComputeAllowanceSlab(AllowanceSlabFormula, I + 1, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)

                    ' Jumping to intPos and then one more steps past the ")". This branch has no
                    ' shared advance after it, so both lines are needed.
                    I = intPos
                    I = I + 1

                ' After "+" the operand is a group, a number or a name. A name with a formula row
                ' dated by the month end is derived from that row. Any other name is read as a
                ' pay-scale column. For example, a total of 10000 followed by "+   HRA", where the
                ' chosen row holds 4000 in an HRA column, gives 14000.
                Case "+"
                    ' A group is recognised only when "(" is the very next token. Its whole value
                    ' is then added as one amount.
                    If arr(I + 1) = "(" Then
                        ' I + 2 skips both the operator and the "(". After I = intPos, the shared
                        ' advance at the end of this case steps past the ")".
                        dblReturnValue = dblReturnValue + ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)
                        I = intPos
                    Else
                        If IsNumeric(arr(I + 1)) Then
                            ' IsNumeric has already accepted the token, so Val reads the whole
                            ' token, for example "500" gives 500. The I + 1 here, plus the shared
                            ' advance, consumes both the operator and the number.
                            dblReturnValue = dblReturnValue + Val(arr(I + 1))
                            I = I + 1

                        Else
                            ' The name is placed into the filter strings exactly as it appears in
                            ' the formula. It must therefore match the stored Allowance text, the
                            ' SalaryDetails text and the pay-scale column name exactly.
                            stAllowance = arr(I + 1)


                            ' An allowance that has a formula row dated on or before the month end
                            ' is computed as a derived or percentage amount. Any other name is
                            ' read directly as a pay-scale column in the Else branch.
                            If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'").Length > 0 Then
                                ' When the feature row keyed by this encrypted ID exists, formula
                                ' rows must also match the branch passed in
                                ' strFormulaDefinitionCondition.
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    ' With the branch feature present, a row counts only when its
                                    ' Branch equals strFormulaDefinitionCondition and its
                                    ' FormulaDate is on or before the month end. When no row for
                                    ' this branch matches, the Else below skips the name and adds
                                    ' nothing, even if another branch has a row.
                                    If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'").Length > 0 Then
                                        ' The first row returned by Select is used, and no sort
                                        ' order is given. DBNull becomes 0, so the percentage step
                                        ' below is skipped.
                                        Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution"))
                                        ' DataRow column lookup falls back to a case-insensitive
                                        ' match, so the two spellings here reach the same column.
                                        ' DBNull becomes the string "0", which later takes the
                                        ' Basic Pay* path.
                                        Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("percentCOntributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContributionOn"))
                                        ' A null Formula becomes "", which sets dblPercentAmount
                                        ' to 0 below. A positive percentage then takes its share
                                        ' from the pay-scale base instead of from a nested
                                        ' formula.
                                        Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula"))
                                        ' Ends up holding one of three amounts: the nested formula
                                        ' result, a percentage of that result, or a percentage of
                                        ' GrossSalary or Basic Pay*. Whichever it holds is the
                                        ' amount combined with the running total.
                                        Dim dblPercentAmount As Double
                                        ' Trim makes a formula made only of spaces count as empty.
                                        If Trim(stformula) = "" Then
                                            dblPercentAmount = 0
                                        Else
                                            ' A stored formula is evaluated from token 0 as a
                                            ' separate expression. Its own group positions do not
                                            ' touch this call's intPos. A formula that refers back
                                            ' to this allowance, directly or through others, would
                                            ' recurse with no end.
                                            dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                        End If
                                        ' With no positive percentage, the formula result is used
                                        ' as it stands.
                                        If dblPercentContribution > 0 Then
                                            ' Only a positive formula result is scaled. A zero or
                                            ' negative result, including the 0 from an empty
                                            ' formula, is replaced by a percentage of the
                                            ' pay-scale base, and the formula value is dropped.
                                            ' For example, PercentContribution 40 with an empty
                                            ' formula and a Basic Pay* of 30000 gives 12000.
                                            If dblPercentAmount > 0 Then
                                                ' A positive formula result is scaled by the
                                                ' percentage. For example, a formula value of 20000
                                                ' at 10 gives 2000.
                                                dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                            Else
                                                ' This is an exact, case-sensitive match. Any other
                                                ' value, including "0" from a null, uses Basic Pay*
                                                ' instead.
                                                If stPercentContributionOn = "Gross Salary" Then
                                                    ' This takes the latest pay-scale row in this AY
                                                    ' (the first four characters of strFy) with MonthNo
                                                    ' up to the month being computed. AY is compared as
                                                    ' text.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                        ' For example, 12 percent of a GrossSalary of 25000
                                                        ' gives 3000.
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                    Else
                                                        ' With no row yet this year, this uses the most
                                                        ' recent row from any earlier AY. If there is none
                                                        ' either, the assignment fails and the unscaled
                                                        ' formula result stays.
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                    End If
                                                Else

                                                    ' The Basic Pay* base uses the same row choice as
                                                    ' GrossSalary: the highest MonthNo not after Imonth
                                                    ' within the current AY.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                        ' "Basic Pay*" is the literal column name, asterisk
                                                        ' included.
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                    Else
                                                        ' When the current AY has no row, the sort puts the
                                                        ' highest AY text first and then the highest
                                                        ' MonthNo. If no earlier row exists either, (0)
                                                        ' fails and dblPercentAmount keeps the formula
                                                        ' result, which is 0 for an empty formula.
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                    End If


                                                End If

                                            End If

                                        End If

                                        ' The formula and percentage amount is added in the same
                                        ' way a plain column amount would be.
                                        dblReturnValue = dblReturnValue + dblPercentAmount
                                        ' Together with the shared advance, this consumes the
                                        ' operator and the allowance name.
                                        I = I + 1

                                    Else
                                        I = I + 1
                                    End If
                                Else
                                    ' Without the branch feature, the row is picked by allowance
                                    ' name, taking the latest one dated on or before the month
                                    ' end.
                                    Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                    ' Each of the three Selects uses the same filter and the
                                    ' "FormulaDate DESC" sort, so all three values come from the
                                    ' newest row dated on or before the month end. When rows from
                                    ' an earlier month and a later month both qualify, the later
                                    ' one is used.
                                    Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                    ' A null Formula becomes "", so no nested evaluation runs for
                                    ' this name.
                                    Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula"))
                                    Dim dblPercentAmount As Double
                                    ' A blank formula gives 0 here. A positive PercentContribution
                                    ' then falls back to GrossSalary or Basic Pay* as the base.
                                    If Trim(stformula) = "" Then
                                        dblPercentAmount = 0
                                    Else
                                        ' The nested formula is evaluated the same way as in the
                                        ' branch-specific path.
                                        dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                    End If
                                    ' A zero or negative percentage leaves the nested formula
                                    ' result unscaled.
                                    If dblPercentContribution > 0 Then
                                        ' For example, a nested formula that gives 15000 with a
                                        ' PercentContribution of 8 yields 1200.
                                        If dblPercentAmount > 0 Then
                                            dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                        Else
                                            ' Any value other than exactly "Gross Salary" falls
                                            ' through to Basic Pay*.
                                            If stPercentContributionOn = "Gross Salary" Then
                                                ' The row is picked from the current AY with MonthNo
                                                ' up to Imonth, highest first. For example, with
                                                ' rows for MonthNo 1, 3 and 7 and an Imonth of 5,
                                                ' the MonthNo 3 row is used.
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                Else
                                                    ' This falls back to the latest earlier-AY row when
                                                    ' the current AY has none up to this month.
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                End If
                                            Else

                                                ' Any PercentContributionOn text other than exactly
                                                ' "Gross Salary" lands here and uses Basic Pay*.
                                                ' That includes different letter case and the "0"
                                                ' that a null produces.
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                Else
                                                    ' If no earlier-AY row exists, (0) fails and
                                                    ' dblPercentAmount stays at the unscaled formula
                                                    ' result.
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))

                                                End If


                                            End If

                                        End If

                                    End If

                                    ' The result is added to the running total even when it is 0.
                                    dblReturnValue = dblReturnValue + dblPercentAmount
                                    ' With the shared advance below, this moves past both the "+"
                                    ' and the allowance name, onto the next operator token.
                                    I = I + 1

                                End If

                            Else
                                ' A plain allowance name must match a pay-scale column exactly.
                                ' The latest row up to this month in the current AY is preferred.
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                    ' A missing column or row makes the assignment fail, and
                                    ' dblSalaryTotal keeps its previous value.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance))

                                Else
                                    ' This falls back to the latest row from an earlier AY,
                                    ' ordered by AY and then MonthNo, both descending.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance))

                                End If

                                ' AllType in the salary structure decides in which months this
                                ' allowance counts. A null or missing row counts it every month.
                                stSalaryType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType")), "", dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType"))

                                ' UCase makes the type names match regardless of case. In a VB
                                ' string Select, Nothing compares equal to "", so an AllType that
                                ' was never read lands in the first Case together with "".
                                Select Case UCase(stSalaryType)
                                    ' Monthly and unset types keep the full amount.
                                    Case "", "MONTHLY", Nothing

                                    ' A HALF YEARLY amount is kept only when Imonth is 5 or 11,
                                    ' and is set to 0 in every other month.
                                    Case "HALF YEARLY"
                                        If Imonth = 5 Or Imonth = 11 Then
                                            dblSalaryTotal = dblSalaryTotal

                                        Else
                                            dblSalaryTotal = 0
                                        End If

                                    ' An ANNUALY amount is kept only when Imonth is 11, and is set
                                    ' to 0 in every other month.
                                    Case "ANNUALY"
                                        If Imonth = 11 Then

                                        Else
                                            dblSalaryTotal = 0
                                        End If
                                    ' The month list is split from the original AllType text, not
                                    ' the upper-cased copy. Array.IndexOf compares exactly, so
                                    ' each entry must match the text returned by GetMonth(Imonth)
                                    ' in letter case as well as spelling.
                                    Case Else
                                        ' Any other AllType is read as a comma-separated list of
                                        ' months. Spaces are removed, so "Jan, Feb" holds "Feb".
                                        Dim arr1 = Split(Replace(stSalaryType, " ", ""), ",")


                                        ' The amount is kept only when GetMonth(Imonth) is found
                                        ' in the list, in any order.
                                        If Array.IndexOf(arr1, GetMonth(Imonth)) < 0 Then

                                            ' A month that is not in the list contributes nothing
                                            ' for this allowance in this month.
                                            dblSalaryTotal = 0

                                        End If

                                End Select

                                ' The amount is added after the month check has zeroed it where
                                ' needed.
                                dblReturnValue = dblReturnValue + dblSalaryTotal
                                ' This step consumes the name. The shared step after the block
                                ' then moves past the operator.
                                I = I + 1
                            End If

                        End If

                    End If
                    ' This is the shared step past the operator. Each branch above has already
                    ' consumed its operand.
                    I = I + 1


                ' The "-" case follows "+" step by step, and only the sign used to combine
                ' differs. For example, a total of 30000 followed by "-   PF", where the chosen
                ' row holds 1800 in a PF column, gives 28200.
                Case "-"
                    ' A group after "-" is subtracted as one value, so the minus applies to
                    ' everything inside the brackets.
                    If arr(I + 1) = "(" Then
                        ' The group value is subtracted as a whole. For example, "1000   -   (
                        ' 200   +   100   )" gives 700.
                        dblReturnValue = dblReturnValue - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)
                        ' As after "+", the shared advance below then steps past the ")" that
                        ' intPos points at.
                        I = intPos
                    Else
                        If IsNumeric(arr(I + 1)) Then
                            ' The number token is subtracted from the running total.
                            dblReturnValue = dblReturnValue - Val(arr(I + 1))
                            I = I + 1

                        Else
                            ' After "-", the name keys the same three lookups as after "+".
                            stAllowance = arr(I + 1)

                            ' This follows the same formula-versus-column choice as for "+", but
                            ' every amount is subtracted.
                            If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'").Length > 0 Then
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    ' With the branch feature on and no row for this branch,
                                    ' nothing is subtracted.
                                    If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'").Length > 0 Then
                                        ' The percentage comes from the first matching row in
                                        ' table order. A null percentage reads as 0, which leaves
                                        ' the nested result unscaled.
                                        Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution"))
                                        Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("percentCOntributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContributionOn"))
                                        Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula"))
                                        Dim dblPercentAmount As Double
                                        ' A blank formula contributes 0 before the percentage
                                        ' step, so without a positive PercentContribution nothing
                                        ' is subtracted.
                                        If Trim(stformula) = "" Then
                                            dblPercentAmount = 0
                                        Else
                                            ' The nested formula is evaluated from token 0 on its
                                            ' own.
                                            dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                        End If
                                        ' The same percentage rules apply as for "+". A positive
                                        ' formula result is scaled; otherwise the pay-scale base
                                        ' is used.
                                        If dblPercentContribution > 0 Then
                                            ' For example, a nested result of 20000 with a
                                            ' PercentContribution of 12 subtracts 2400.
                                            If dblPercentAmount > 0 Then
                                                dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                            Else
                                                If stPercentContributionOn = "Gross Salary" Then
                                                    ' For example, 10 percent of a GrossSalary of 25000
                                                    ' subtracts 2500.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                    End If
                                                Else

                                                    ' Basic Pay* uses the same choice: the current AY up
                                                    ' to Imonth first, then the newest earlier AY.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                    End If


                                                End If

                                            End If

                                        End If

                                        ' The derived amount is subtracted, not added.
                                        dblReturnValue = dblReturnValue - dblPercentAmount
                                        ' This step consumes the name, and the shared advance
                                        ' after this case consumes the "-".
                                        I = I + 1
                                    End If
                                Else
                                    ' Without the branch feature, the latest row for the allowance
                                    ' name dated on or before the month end is used.
                                    Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                    ' Either spelling picks the same column, and a null becomes
                                    ' the text "0", which routes the percentage to Basic Pay*.
                                    Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                    Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula"))
                                    Dim dblPercentAmount As Double
                                    If Trim(stformula) = "" Then
                                        dblPercentAmount = 0
                                    Else
                                        ' A nested formula may contain its own "-" terms, but its
                                        ' result is computed on its own and subtracted here as one
                                        ' amount. For example, a stored formula "1000   -   200"
                                        ' with PercentContribution 0 subtracts 800, not 1200.
                                        dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                    End If
                                    ' A percentage of 0 or less leaves the nested result as it is.
                                    ' A positive percentage either scales the result or replaces
                                    ' it with a share of the pay-scale base.
                                    If dblPercentContribution > 0 Then
                                        If dblPercentAmount > 0 Then
                                            dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                        Else
                                            If stPercentContributionOn = "Gross Salary" Then
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                Else
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                End If
                                            Else

                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                Else
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                End If


                                            End If

                                        End If

                                    End If

                                    ' The derived amount is subtracted from the running total.
                                    dblReturnValue = dblReturnValue - dblPercentAmount
                                    ' Together with the shared step, this consumes both the "-"
                                    ' and the name.
                                    I = I + 1

                                End If


                            Else
                                ' The pay-scale lookup is the same as for "+": the current AY up
                                ' to this month, otherwise an earlier AY.
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                    ' IIf evaluates both of its arms, so each Select here runs
                                    ' twice: once for the IsDBNull test and once for the value. A
                                    ' missing row or column fails the whole statement, and
                                    ' dblSalaryTotal stays at 0 from the per-token reset.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance))

                                Else
                                    ' The fallback rows come from AYs whose text sorts below the
                                    ' current one. The comparison is on strings, which orders
                                    ' equal-length digit strings the same way as numbers.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance))

                                End If

                                ' AllType decides whether this month's amount is subtracted at
                                ' all.
                                stSalaryType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType")), "", dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType"))

                                ' The cases are listed in a different order from the "+" block,
                                ' but each type gives the same result, because only one Case can
                                ' match.
                                Select Case UCase(stSalaryType)
                                    Case Nothing, "", "MONTHLY"

                                    Case "HALF YEARLY"
                                        ' For a HALF YEARLY deduction, an Imonth of 5 or 11
                                        ' subtracts the amount, and every other month subtracts 0.
                                        If Imonth = 5 Or Imonth = 11 Then
                                            dblSalaryTotal = dblSalaryTotal

                                        Else
                                            dblSalaryTotal = 0
                                        End If

                                    Case "ANNUALY"
                                        ' An ANNUALY deduction is taken only when Imonth is 11.
                                        If Imonth = 11 Then

                                        Else
                                            dblSalaryTotal = 0
                                        End If
                                    Case Else
                                        Dim arr1 = Split(Replace(stSalaryType, " ", ""), ",")

                                        ' The amount is subtracted only when GetMonth(Imonth) is
                                        ' found in the list.
                                        If Array.IndexOf(arr1, GetMonth(Imonth)) < 0 Then

                                            ' A month that is not in the list makes this deduction
                                            ' 0 for that month.
                                            dblSalaryTotal = 0

                                        End If

                                End Select

                                ' A zeroed amount leaves the running total unchanged.
                                dblReturnValue = dblReturnValue - dblSalaryTotal
                                ' This step consumes the name, and the shared step then moves past
                                ' the "-".
                                I = I + 1
                            End If


                        End If

                    End If
                    ' This is the shared step past the "-" operator.
                    I = I + 1

                ' There is no precedence, so "*" multiplies everything accumulated so far. For
                ' example, "Basic Pay*   +   500   *   2" with a Basic Pay* of 10000 gives 21000.
                Case "*"
                    If arr(I + 1) = "(" Then
                        ' Everything before "*" is multiplied as one value. For example, "100   +
                        ' 50   *   (   2   )" gives 300.
                        dblReturnValue = dblReturnValue * ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)
                        ' The shared step below moves past the ")" that intPos points at.
                        I = intPos
                    Else
                        If IsNumeric(arr(I + 1)) Then
                            ' For example, a running total of 1500 times "2" gives 3000.
                            dblReturnValue = dblReturnValue * Val(arr(I + 1))
                            ' This step consumes the number, and the shared step after the case
                            ' consumes the "*".
                            I = I + 1

                        Else
                            ' The name keys the same lookups as after "+". For a plain column, a
                            ' failed lookup leaves dblSalaryTotal at 0 from the reset, and that 0
                            ' makes the whole product 0.
                            stAllowance = arr(I + 1)
                            ' This follows the same formula-versus-column choice as for "+", but
                            ' the total is multiplied by the amount.
                            If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'").Length > 0 Then
                                ' The feature check runs again for each operator token that names
                                ' a formula allowance. It is not read once per call.
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'").Length > 0 Then
                                        ' The percentage comes from the first matching row in
                                        ' table order. A null reads as 0, so the nested result is
                                        ' then used unscaled as the multiplier.
                                        Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution"))
                                        Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("percentCOntributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContributionOn"))
                                        Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula"))
                                        Dim dblPercentAmount As Double
                                        ' A blank formula gives 0 here. Without a positive
                                        ' percentage, that 0 becomes the multiplier.
                                        If Trim(stformula) = "" Then
                                            dblPercentAmount = 0
                                        Else
                                            ' The nested formula is evaluated from token 0 on its
                                            ' own.
                                            dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                        End If
                                        ' The same percentage rules apply as for "+".
                                        If dblPercentContribution > 0 Then
                                            ' For example, a PercentContribution of 50 on a nested
                                            ' result of 4 gives a multiplier of 2.
                                            If dblPercentAmount > 0 Then
                                                dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                            Else
                                                If stPercentContributionOn = "Gross Salary" Then
                                                    ' For example, 10 percent of a GrossSalary of 25000
                                                    ' makes the multiplier 2500.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                    End If
                                                Else

                                                    ' The Basic Pay* multiplier is taken from the
                                                    ' current AY up to Imonth when such a row exists.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                    End If


                                                End If

                                            End If

                                        End If

                                        ' A zero derived amount makes the whole running total 0.
                                        dblReturnValue = dblReturnValue * dblPercentAmount
                                        ' Together with the shared advance, this consumes "*" and
                                        ' the name.
                                        I = I + 1
                                    End If
                                Else
                                    ' Without the branch feature, all three values come from the
                                    ' newest row dated on or before the month end, because each
                                    ' Select uses the same filter and the "FormulaDate DESC" sort.
                                    Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                    Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                    Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula"))
                                    Dim dblPercentAmount As Double
                                    If Trim(stformula) = "" Then
                                        dblPercentAmount = 0
                                    Else
                                        ' The nested formula is evaluated from token 0 on its own.
                                        dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                    End If
                                    ' A positive percentage either scales a positive nested result
                                    ' or takes a share of GrossSalary or Basic Pay*. Otherwise the
                                    ' nested result is the multiplier.
                                    If dblPercentContribution > 0 Then
                                        If dblPercentAmount > 0 Then
                                            dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                        Else
                                            If stPercentContributionOn = "Gross Salary" Then
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                Else
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                End If
                                            Else

                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                Else
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                End If


                                            End If

                                        End If

                                    End If

                                    ' A zero derived amount makes the whole running total 0.
                                    dblReturnValue = dblReturnValue * dblPercentAmount
                                    ' This step consumes the name, and the "*" is consumed by the
                                    ' shared step.
                                    I = I + 1

                                End If

                            Else
                                ' Current-AY rows up to Imonth are preferred. For example, with
                                ' rows for MonthNo 2 and 9 and an Imonth of 6, the MonthNo 2 row
                                ' is read.
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance))

                                Else
                                    ' When the current AY has no row up to Imonth, the newest
                                    ' earlier-AY row supplies the multiplier.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance))

                                End If

                                ' AllType decides whether the multiplier keeps its amount this
                                ' month.
                                stSalaryType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType")), "", dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType"))

                                ' The month rules apply to a multiplier in the same way as to an
                                ' added amount.
                                Select Case UCase(stSalaryType)
                                    Case "", "MONTHLY", Nothing

                                    Case "HALF YEARLY"
                                        ' In any month other than 5 or 11, a HALF YEARLY
                                        ' multiplier becomes 0.
                                        If Imonth = 5 Or Imonth = 11 Then
                                            dblSalaryTotal = dblSalaryTotal

                                        Else
                                            dblSalaryTotal = 0
                                        End If

                                    Case "ANNUALY"
                                        ' An ANNUALY multiplier is kept only when Imonth is 11.
                                        If Imonth = 11 Then

                                        Else
                                            dblSalaryTotal = 0
                                        End If
                                    Case Else
                                        ' The list entries come from the AllType text split on
                                        ' commas after all spaces have been removed.
                                        Dim arr1 = Split(Replace(stSalaryType, " ", ""), ",")

                                        ' A month missing from the list sets the multiplier to 0,
                                        ' which zeroes the running total.
                                        If Array.IndexOf(arr1, GetMonth(Imonth)) < 0 Then

                                            dblSalaryTotal = 0

                                        End If

                                End Select

                                ' A zeroed amount makes the product 0.
                                dblReturnValue = dblReturnValue * dblSalaryTotal
                                ' This step consumes the name, and the shared step after the case
                                ' consumes the "*".
                                I = I + 1
                            End If
                        End If

                    End If
                    ' This is the shared step past the "*" operator.
                    I = I + 1

                ' Division also applies to the whole running total. For example, "Basic Pay*   /
                ' 12" with a Basic Pay* of 30000 and no formula row gives 2500, and "100   +   200
                ' /   3" gives 100.
                Case "/"
                    If arr(I + 1) = "(" Then
                        ' Double division does not raise an error. A group that evaluates to 0
                        ' gives Infinity or NaN, and On Error does not catch it.
                        dblReturnValue = dblReturnValue / ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)
                        ' The shared step then moves past the ")".
                        I = intPos
                    Else
                        If IsNumeric(arr(I + 1)) Then
                            ' For example, 3000 / "12" gives 250. A "0" token gives Infinity
                            ' rather than an error.
                            dblReturnValue = dblReturnValue / Val(arr(I + 1))
                            ' This step consumes the number, and the shared step consumes the "/".
                            I = I + 1

                        Else
                            ' The name keys the same lookups as after "+", and its amount becomes
                            ' the divisor.
                            stAllowance = arr(I + 1)

                            ' This follows the same formula-versus-column choice as for "+", with
                            ' the amount as the divisor.
                            If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'").Length > 0 Then
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'").Length > 0 Then

                                        ' The values come from the first row in table order that
                                        ' matches the branch and the date. A null
                                        ' PercentContribution reads as 0.
                                        Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution"))
                                        Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("percentCOntributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContributionOn"))
                                        Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula"))
                                        Dim dblPercentAmount As Double
                                        ' A blank formula gives a divisor of 0, unless a positive
                                        ' percentage replaces it with a share of the pay-scale
                                        ' base.
                                        If Trim(stformula) = "" Then
                                            dblPercentAmount = 0
                                        Else
                                            ' The nested formula is evaluated from token 0 on its
                                            ' own.
                                            dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                        End If
                                        ' The same percentage rules apply as for "+".
                                        If dblPercentContribution > 0 Then
                                            ' For example, a PercentContribution of 50 on a nested
                                            ' result of 24 gives a divisor of 12.
                                            If dblPercentAmount > 0 Then
                                                dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                            Else
                                                If stPercentContributionOn = "Gross Salary" Then
                                                    ' A share of the current-AY GrossSalary becomes the
                                                    ' divisor. For example, 1 percent of 120000 divides
                                                    ' the total by 1200.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                    End If
                                                Else

                                                    ' Basic Pay* uses the same choice: the current AY up
                                                    ' to Imonth first, then the newest earlier AY.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                    End If


                                                End If

                                            End If

                                        End If

                                        ' A derived amount of 0 gives Infinity or NaN, not an
                                        ' error.
                                        dblReturnValue = dblReturnValue / dblPercentAmount
                                        ' This step consumes the name, and the "/" is consumed by
                                        ' the shared step.
                                        I = I + 1
                                    End If
                                Else
                                    ' Without the branch feature, the newest row dated on or
                                    ' before the month end supplies the percentage, the base
                                    ' choice and the formula.
                                    Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                    Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                    Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula"))
                                    Dim dblPercentAmount As Double
                                    If Trim(stformula) = "" Then
                                        dblPercentAmount = 0
                                    Else
                                        ' The nested formula is evaluated from token 0 on its own.
                                        dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                    End If
                                    ' With a PercentContribution of 0 or less, the nested result
                                    ' is used as the divisor as it stands.
                                    If dblPercentContribution > 0 Then
                                        If dblPercentAmount > 0 Then
                                            dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                        Else
                                            If stPercentContributionOn = "Gross Salary" Then
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                Else
                                                    ' If no earlier-AY row exists either, (0) fails and
                                                    ' the divisor stays at the unscaled nested result.
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                End If
                                            Else

                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                Else
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                End If


                                            End If

                                        End If

                                    End If

                                    ' A derived amount of 0 gives Infinity or NaN, not an error.
                                    dblReturnValue = dblReturnValue / dblPercentAmount
                                    ' This step consumes the name, and the shared step consumes
                                    ' the "/".
                                    I = I + 1

                                End If

                            Else
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                    ' As elsewhere, IIf runs both Selects. A missing column fails
                                    ' the statement, and the divisor stays at 0 from the reset.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance))

                                Else
                                    ' The fallback is the newest earlier-AY row, ordered by AY
                                    ' text and then MonthNo.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance))

                                End If

                                ' AllType decides whether the divisor keeps its amount this month.
                                stSalaryType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType")), "", dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType"))

                                ' The month rules apply to the divisor as well, so a divisor
                                ' outside its months is 0.
                                Select Case UCase(stSalaryType)
                                    Case "", "MONTHLY", Nothing

                                    Case "HALF YEARLY"
                                        ' A HALF YEARLY divisor is kept only for an Imonth of 5 or
                                        ' 11.
                                        If Imonth = 5 Or Imonth = 11 Then
                                            dblSalaryTotal = dblSalaryTotal

                                        Else
                                            dblSalaryTotal = 0
                                        End If

                                    Case "ANNUALY"
                                        ' An ANNUALY divisor is kept only when Imonth is 11.
                                        If Imonth = 11 Then

                                        Else
                                            dblSalaryTotal = 0
                                        End If
                                    Case Else
                                        ' The entries come from the raw AllType text with all
                                        ' spaces removed, split on commas.
                                        Dim arr1 = Split(Replace(stSalaryType, " ", ""), ",")

                                        ' A month missing from the list sets the divisor to 0.
                                        If Array.IndexOf(arr1, GetMonth(Imonth)) < 0 Then

                                            dblSalaryTotal = 0

                                        End If

                                End Select

                                ' A divisor zeroed by the month rules gives Infinity or NaN here.
                                dblReturnValue = dblReturnValue / dblSalaryTotal
                                ' This step consumes the name, and the shared step consumes the
                                ' "/".
                                I = I + 1
                            End If
                        End If

                    End If
                    ' This is the shared step past the "/" operator.
                    I = I + 1

                ' At the top level, with no enclosing "(", a ")" still returns at once and the
                ' tokens after it are ignored. For example, "100   )   +   5" gives 100.
                Case ")"
                    ' This tells the caller where the group closed, so the caller can continue
                    ' after it.
                    intPos = I
                    ' The group's value goes back to the caller, which combines it using the
                    ' operator that came before the "(".
                    Return dblReturnValue

                Case Else
                    If arr(I) = "(" Then
                        dblReturnValue = dblReturnValue - ComputeAllowanceSlab(AllowanceSlabFormula, I + 2, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition, intPos)
                        I = intPos
                    Else
                        If IsNumeric(arr(I)) Then
                            ' An operand with no operator before it replaces the running total
                            ' rather than adding to it. For example, "500   1000" gives 1000.
                            dblReturnValue = Val(arr(I))
                            ' This branch has no shared advance, so the single step here consumes
                            ' the operand.
                            I = I + 1

                        Else
                            ' A leading name keys the same three lookups as a name that follows an
                            ' operator.
                            stAllowance = arr(I)

                            ' A leading allowance name uses the same formula-versus-column choice
                            ' as after "+".
                            If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'").Length > 0 Then
                                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString("2") & "'").Length > 0 Then
                                    ' With the branch feature present, a name that has no row for
                                    ' this branch is skipped by the Else below, and the total
                                    ' keeps its earlier value.
                                    If dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'").Length > 0 Then
                                        Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContribution"))
                                        Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("percentCOntributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("PercentContributionOn"))
                                        Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And Branch='" & strFormulaDefinitionCondition & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)).ToString & "'")(0).Item("Formula"))
                                        Dim dblPercentAmount As Double
                                        ' A blank formula gives 0, so a leading derived amount
                                        ' without a positive percentage starts the total at 0.
                                        If Trim(stformula) = "" Then
                                            dblPercentAmount = 0
                                        Else
                                            ' The nested formula is evaluated from token 0 on its
                                            ' own.
                                            dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                        End If
                                        ' The same percentage rules apply as for "+".
                                        If dblPercentContribution > 0 Then
                                            ' For example, a PercentContribution of 25 on a nested
                                            ' result of 8000 starts the total at 2000.
                                            If dblPercentAmount > 0 Then
                                                dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                            Else
                                                If stPercentContributionOn = "Gross Salary" Then
                                                    ' For example, 50 percent of a GrossSalary of 24000
                                                    ' starts the total at 12000.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                    End If
                                                Else

                                                    ' The Basic Pay* base comes from the current AY up
                                                    ' to Imonth when such a row exists.
                                                    If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                    Else
                                                        dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                    End If


                                                End If

                                            End If

                                        End If

                                        ' A leading derived amount sets the running total rather
                                        ' than adding to it.
                                        dblReturnValue = dblPercentAmount
                                        ' No shared step follows in Case Else, so this single step
                                        ' consumes the name.
                                        I = I + 1

                                    Else
                                        ' With no branch row, the name is skipped and the running
                                        ' total is left as it was, not reset to 0.
                                        I = I + 1
                                    End If
                                Else
                                    ' Without the branch feature, the latest row for the allowance
                                    ' name dated on or before the month end is used.
                                    Dim dblPercentContribution As Double = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContribution"))
                                    ' A null becomes the text "0", which sends a positive
                                    ' percentage to Basic Pay*.
                                    Dim stPercentContributionOn As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn")), 0, dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("PercentContributionOn"))
                                    Dim stformula As String = IIf(IsDBNull(dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula")), "", dsFormula.Tables(0).Select("Allowance='" & stAllowance & "' And FormulaDate<='" & DateValue(GetMonthEndDate(Imonth, strFy)) & "'", "FormulaDate DESC")(0).Item("Formula"))
                                    Dim dblPercentAmount As Double
                                    If Trim(stformula) = "" Then
                                        dblPercentAmount = 0
                                    Else
                                        ' The nested formula is evaluated from token 0 on its own.
                                        dblPercentAmount = ComputeAllowanceSlab(stformula, 0, lnEmployeeID, Imonth, strFy, strFormulaDefinitionCondition)
                                    End If
                                    ' A positive percentage either scales a positive nested result
                                    ' or takes a share of GrossSalary or Basic Pay*. Otherwise the
                                    ' nested result starts the total.
                                    If dblPercentContribution > 0 Then
                                        If dblPercentAmount > 0 Then
                                            dblPercentAmount = (dblPercentAmount * (dblPercentContribution / 100))
                                        Else
                                            If stPercentContributionOn = "Gross Salary" Then
                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                                                Else
                                                    ' With no current-AY row up to Imonth, the newest
                                                    ' earlier-AY GrossSalary is used.
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                                                End If
                                            Else

                                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC")(0).Item("Basic Pay*"))
                                                Else
                                                    ' If no earlier-AY row exists either, (0) fails and
                                                    ' the nested result stays as the leading amount.
                                                    dblPercentAmount = (dblPercentContribution / 100) * IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("Basic Pay*")), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", " AY DESC,MonthNo DESC")(0).Item("Basic Pay*"))
                                                End If


                                            End If

                                        End If

                                    End If

                                    ' A leading derived amount sets the running total rather than
                                    ' adding to it.
                                    dblReturnValue = dblPercentAmount
                                    ' This step consumes the leading name, and the next token is
                                    ' expected to be an operator.
                                    I = I + 1

                                End If
                            Else
                                ' A leading plain column uses the same pay-scale lookup as after
                                ' "+".
                                If dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo DESC").Length > 0 Then

                                    ' For example, when the chosen row holds 30000 in Basic Pay*
                                    ' and there is no formula row for it, "Basic Pay*   -   500"
                                    ' starts at 30000 and ends at 29500.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY='" & Strings.Left(strFy, 4) & "' And MonthNo<=" & Imonth.ToString & "", "MonthNo Desc")(0).Item(stAllowance))

                                Else
                                    ' The fallback is the newest earlier-AY row, ordered by AY
                                    ' text and then MonthNo.
                                    dblSalaryTotal = IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance)), 0, dsPAYScale.Tables(0).Select("EmployeeID=" & lnEmployeeID.ToString & " And AY<'" & Strings.Left(strFy, 4) & "'", "AY DESC,MonthNo DESC")(0).Item(stAllowance))

                                End If

                                ' AllType decides whether the leading amount counts this month.
                                stSalaryType = IIf(IsDBNull(dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType")), "", dsSalaryStructure.Tables(0).Select("SalaryDetails='" & stAllowance & "'")(0).Item("AllType"))

                                ' The month rules decide whether the formula starts from the
                                ' column amount or from 0.
                                Select Case UCase(stSalaryType)
                                    Case Nothing, "", "MONTHLY"

                                    Case "HALF YEARLY"
                                        ' For a HALF YEARLY leading amount, any month other than 5
                                        ' or 11 starts the total at 0.
                                        If Imonth = 5 Or Imonth = 11 Then
                                            dblSalaryTotal = dblSalaryTotal

                                        Else
                                            dblSalaryTotal = 0
                                        End If

                                    Case "ANNUALY"
                                        ' An ANNUALY leading amount starts the total only when
                                        ' Imonth is 11.
                                        If Imonth = 11 Then

                                        Else
                                            dblSalaryTotal = 0
                                        End If
                                    Case Else
                                        ' The list is split from the raw AllType text after all
                                        ' spaces have been removed.
                                        Dim arr1 = Split(Replace(stSalaryType, " ", ""), ",")
                                        ' The amount is kept only when GetMonth(Imonth) is found
                                        ' in the list.
                                        If Array.IndexOf(arr1, GetMonth(Imonth)) < 0 Then

                                            ' A month that is not in the list starts the total at
                                            ' 0.
                                            dblSalaryTotal = 0

                                        End If

                                End Select

                                ' A leading column amount sets the running total, so the formula
                                ' starts from it.
                                dblReturnValue = dblSalaryTotal
                                ' This step consumes the name, because Case Else has no shared
                                ' step.
                                I = I + 1
                            End If
                        End If
                    End If
            End Select

        End While


        ' This is reached when the tokens run out without a ")". intPos is not set on this path.
        Return dblReturnValue
    End Function

#End Region

End Class
