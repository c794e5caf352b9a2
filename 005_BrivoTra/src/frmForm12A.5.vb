' Prepares form data for storage in two ways. FillBeforeSave walks a fixed set of cells in the
' particulars grid and the subscribers grid and writes 0 into any that are blank, so anything
' reading those cells gets a number instead of an empty string. AddFieldTo12A extends the [Form No
' 12A] table with two nullable Float columns, runs the statement on the cnTpForms connection, and
' ignores any error it raises.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In Visual Basic, comparing a String with Nothing using = is true both for Nothing and for
    ''' the empty string, so either blank state is replaced. Assigning the Integer 0 to Text stores
    ''' the string "0". Cells that already hold text, even a single space, are left unchanged.
    ''' </summary>
    Private Sub FillBeforeSave()
        If sprPartcularDetails_Sheet1.Cells(0, 1).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 1).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(1, 1).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(1, 1).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 1).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 1).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(0, 2).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 2).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(0, 3).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 3).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(1, 3).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(1, 3).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 3).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 3).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(0, 4).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 4).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(0, 5).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 5).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(1, 5).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(1, 5).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 5).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 5).Text = 0
        End If
        ' Only rows 0 and 2 of columns 6 and 7 are covered here, so a blank cell in row 1 of those
        ' columns stays blank.
        If sprPartcularDetails_Sheet1.Cells(0, 6).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 6).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 6).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 6).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(0, 7).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(0, 7).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 7).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 7).Text = 0
        End If
        If sprPartcularDetails_Sheet1.Cells(2, 7).Text = Nothing Then
            sprPartcularDetails_Sheet1.Cells(2, 7).Text = 0
        End If


        ' The subscribers grid gets the full block of rows 0 to 2 in columns 1 to 3, nine cells in
        ' all.
        If sprSubscribersDetails_Sheet1.Cells(0, 1).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(0, 1).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(1, 1).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(1, 1).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(2, 1).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(2, 1).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(0, 2).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(0, 2).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(1, 2).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(1, 2).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(2, 2).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(2, 2).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(0, 3).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(0, 3).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(1, 3).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(1, 3).Text = 0
        End If
        If sprSubscribersDetails_Sheet1.Cells(2, 3).Text = Nothing Then
            sprSubscribersDetails_Sheet1.Cells(2, 3).Text = 0
        End If
    End Sub
    Private Sub AddFieldTo12A()
        ' With Resume Next, any failure is swallowed and the method returns normally. This
        ' includes SQL Server rejecting the statement because the columns already exist, or the
        ' connection not being open. As a result the method can run more than once without
        ' stopping the form.
        On Error Resume Next

        StrSql = "Alter  Table [Form No 12A] Add WorkerEPSShare1 Float Null, WorkerEPSShare2 Float Null"
        ' StrSql and sqlCmdTPForms are not local, so this call replaces whatever text and command
        ' they held before. cnTpForms must already be open for the statement to reach the
        ' database.
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.ExecuteNonQuery()
    End Sub
End Class
