' Runs at startup in one of two modes, chosen by the first command-line argument: it opens the
' backup dialog, or it upgrades the database schema. In upgrade mode it reads the stored version
' row and runs each patch routine in order from that version onward. It then reports the version
' reached and closes the form. The steps share the globals dbVersion, strSQL and cnTpForms, so
' ConnectToDatabase must run before the version query and the patch calls.
Imports LorsaVex.DBPatches
Imports System.Data.SqlClient

Public Class frmDatabsePatch

    ''' <summary>
    ''' Public and set on every load. blnRunAutobackUp also decides whether the upgrade runs and
    ''' whether the Finally block closes this form.
    ''' </summary>
    Public blnRunAutobackUp As Boolean
    Public blnEntAutobackUp As Boolean
    Private ArgCommandArgument As String

    Private Sub frmDatabsePatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnRunAutobackUp = False
            blnEntAutobackUp = False
            ArgCommandArgument = ""
            ' Only the first argument is read. With no argument, neither backup test below matches
            ' and the upgrade path runs.
            If My.Application.CommandLineArgs.Count > 0 Then
                ArgCommandArgument = My.Application.CommandLineArgs.Item(0)
            End If

            ' Both backup arguments hide this form and show frmBackUp modally, so Load waits here
            ' until that dialog closes. Only the second argument also sets blnEntAutobackUp.
            If ArgCommandArgument = "BackUp" Then
                blnRunAutobackUp = True
                Me.Hide()
                frmBackUp.ShowDialog()

            ElseIf ArgCommandArgument = "BackUpFromSolriBex" Then
                blnRunAutobackUp = True
                blnEntAutobackUp = True
                Me.Hide()
                frmBackUp.ShowDialog()
            End If

            If blnRunAutobackUp = False Then
                Dim crsLocal As SqlCommand
                Dim dbVerMajor As Integer

                Call ConnectToDatabase()

                crsLocal = New SqlCommand
                strSQL = "Select * From [DatabaseVersion]"
                crsLocal = New SqlCommand(strSQL, cnTpForms)
                ' A timeout of zero lets the version query wait without limit.
                crsLocal.CommandTimeout = 0
                Using DRTemp As SqlDataReader = crsLocal.ExecuteReader

                ' Only the first row is used. With no row, dbVerMajor stays 0, so the 9.x loop
                ' runs. A null Version becomes an empty string, which falls into the first case.
                If DRTemp.Read Then
                    dbVersion = IIf(IsDBNull(DRTemp!Version) = True, "", DRTemp!Version)
                    dbVerMajor = IIf(IsDBNull(DRTemp!Major) = True, 0, DRTemp!Major)
                End If

                End Using

                ' Versions are compared as text, not as numbers, so each Case bound is matched by
                ' character order.
                If dbVerMajor <= 9 Then
                    ' Each pass runs the first Case whose bound is at or above the current
                    ' version, then moves dbVersion to the next bound, so the cases must stay in
                    ' ascending order. Example: stored 9.1.6 fails the first four bounds, runs
                    ' UpdateDatabseFrom916to917 and becomes 9.2.0, and later passes walk on to
                    ' 9.8.0.
                    While dbVersion <= "9.8.0"

                        Select Case dbVersion
                            ' Any version at or below 8.4.0, including an empty one, runs the
                            ' whole early chain in a single pass.
                            Case Is <= "8.4.0"
                                Call UpdateDatabaseFrom800To810()
                                Call UpdateDatabaseFrom810To811()
                                Call UpdateDatabaseVersionFrom811to812()
                                Call UpdateDatabaseVersionFrom812To820()
                                Call UpdateDataBaseFrom830To831()
                                dbVersion = "8.5.0"

                            Case Is <= "8.5.0"
                                Call UpdateDatabaseFrom850To860()
                                dbVersion = "9.0.0"

                            Case Is <= "9.0.0"
                                Call UpdateDatabaseVersionFrom900To910()
                                dbVersion = "9.1.0"

                            Case Is <= "9.1.0"
                                Call UpdateDatabaseVersionFrom910To920()
                                dbVersion = "9.1.6"

                            Case Is <= "9.1.6"
                                Call UpdateDatabseFrom916to917()
                                dbVersion = "9.2.0"

                            Case Is <= "9.2.0"
                                Call UpdateDatabaseFrom920to921()
                                dbVersion = "9.2.2"

                            Case Is <= "9.2.2"
                                Call AddDataFlagInITTables()
                                dbVersion = "9.3.0"

                            Case Is <= "9.3.0"
                                Call UpdateDataBaseFrom923to924()
                                dbVersion = "9.4.0"

                            Case Is <= "9.4.0"
                                Call UpdateDatabaseFrom940()
                                dbVersion = "9.5.0"
                            Case Is <= "9.5.0"
                                Call UpdateDataBaseFrom950()
                                dbVersion = "9.6.0"

                            Case Is <= "9.6.0"
                                Call UpdateDatabaseFrom960()
                                dbVersion = "9.7.0"

                            Case Is <= "9.7.0"
                                Call UpdateDatabaseFrom970()
                                dbVersion = "9.8.0"

                            Case Is <= "9.8.0"
                                Call UpdateDatabaseFrom980()

                                ' Exit While is required: as text, "10.0.0" sorts below "9.8.0",
                                ' so the loop would otherwise match the first case again and rerun
                                ' every step. The 10.x steps do not run in this launch.
                                dbVersion = "10.0.0"
                                Exit While
                        End Select
                    End While
                Else
                    ' When Major is above 9, every step from 10.0.0 on runs in this order on each
                    ' launch, whatever the stored minor version. The 9.8.0 step is what wrote 10.0.0,
                    ' and run again it would shift [Deduction] and reset OURA/ERUA once more.
                    Call UpdateDatabaseFrom1000()
                    ' dbVersion advances only after each call returns. If a step throws, the rest
                    ' are skipped and the Catch shows only the error text.
                    dbVersion = "10.1.0"
                    Call UpdateDatabaseFrom101()
                    dbVersion = "10.2.0"
                    Call UpdateDatabaseFrom102()
                    dbVersion = "10.3.0"
                    Call UpdateDatabaseFrom103()
                    dbVersion = "10.4.0"
                    Call UpdateDatabaseFrom104()
                    dbVersion = "10.5.0"
                    Call UpdateDatabaseFrom105()
                    dbVersion = "11.0.0"
                    Call UpdateDatabaseFrom110()
                    dbVersion = "11.1.0"
                    Call UpdateDatabaseFrom121()
                    dbVersion = "12.1.0"
                    Call Update13_0_0()
                    dbVersion = "13.0.0"
                    Call Update13_1_0()
                    dbVersion = "13.1.0"
                    Call Update14_0_0()
                    dbVersion = "14.0.0"
                    Call Update15_0_0()
                    dbVersion = "15.0.0"
                    Call Update15_1_0()
                    dbVersion = "15.1.0"
                    Call Update16_0_0()
                    dbVersion = "16.0.0"
                    Call Update17_0_0()
                    dbVersion = "17.0.0"
                    Call Update18_0_0()
                    dbVersion = "18.0.0"
                    Call Update19_0_0()
                    dbVersion = "19.0.0"

                End If
                ' After the 9.x loop this reports 10.0.0; after the later chain it reports 19.0.0.
                MsgBox("Database updated to " & dbVersion, MsgBoxStyle.Information, "Verify Database")
            End If

        Catch ex As Exception
            ' Failures from connecting, reading the version or any patch step all end here.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            ' In backup mode the form is not closed here and stays hidden after frmBackUp returns.
            If blnRunAutobackUp = False Then
                Me.Close()
            End If
        End Try

    End Sub

End Class
