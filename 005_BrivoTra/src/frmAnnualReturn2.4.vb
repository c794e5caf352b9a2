' Fills this form's establishment name, three address lines and window caption from the fields on
' frmOrganisationIndex. The name parts are joined with spaces and address parts with commas.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Win32
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    Private Sub LoaddataromAI()
        'Name of Establishment
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            ' In VB, comparing a string with Nothing treats "" as equal, so an empty first name
            ' skips all name building and strDeductorName keeps whatever value it already had.
            strDeductorName = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                strDeductorName = strDeductorName + " " + frmOrganisationIndex.txtMiddleName.Text
            Else
            End If
            If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                strDeductorName = strDeductorName + " " + frmOrganisationIndex.txtLastName.Text
            Else : End If
        Else
        End If
        ' Each "&" is doubled in the caption, e.g. "A & B" becomes "A && B".
        Me.Text = "Form No. 3A Details For -" + Replace(UCase(strDeductorName), "&", "&&")
        Me.txtEstablishmentName.Text = StanderdizeCapitalisation(strDeductorName)
        'address1 Establishment 
        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            ' If Address1 is empty, Address2 is ignored too and txtEsttAddr1 keeps its previous
            ' text.
            Me.txtEsttAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            If frmOrganisationIndex.txtAddress2.Text <> Nothing Then
                ' The comma has no space after it, so "12 Main St" and "Block B" become "12 Main
                ' St,Block B".
                Me.txtEsttAddr1.Text = Me.txtEsttAddr1.Text + "," + frmOrganisationIndex.txtAddress2.Text
            Else
            End If
        Else
        End If

        'address2 Establishment 
        If frmOrganisationIndex.txtAddress3.Text <> Nothing Then
            Me.txtEsttAddr2.Text = frmOrganisationIndex.txtAddress3.Text
            If frmOrganisationIndex.txtAddress4.Text <> Nothing Then
                Me.txtEsttAddr2.Text = Me.txtEsttAddr2.Text + "," + frmOrganisationIndex.txtAddress4.Text
            Else
            End If
        Else
        End If
        'address3 Establishment
        If frmOrganisationIndex.cboCity.Text <> Nothing Then
            Me.txtEsttAddr3.Text = frmOrganisationIndex.cboCity.Text
            If frmOrganisationIndex.cboState.Text <> Nothing Then
                ' State is only added when a city is present, giving e.g. "Pune,Maharashtra".
                Me.txtEsttAddr3.Text = Me.txtEsttAddr3.Text + "," + frmOrganisationIndex.cboState.Text
            Else
            End If
        Else
        End If
    End Sub
End Class
