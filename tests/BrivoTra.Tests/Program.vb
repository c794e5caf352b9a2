Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' What every test of the main program starts from: the database as installed from the base schema and brought to
''' the newest version by the patcher (004), on the database stand-in that .ci/run starts on 127.0.0.1:1433, with the
''' program's own connection (TPFormMain.cnTpForms) open on it, as the start-up leaves it.
''' </summary>
Public Module Program

    ' The stand-in's port is 1433 unless SQLSTANDIN_PORT (as its run.sh takes it) says otherwise.
    Private ReadOnly Port As String = If(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT"), "1433")
    Public ReadOnly Server As String = "Data Source =127.0.0.1," & Port & " ; Integrated Security=False ; User Id=sa ; Password=sa ;"
    Public ReadOnly ConnectionString As String = Server & " Initial Catalog =TaxPro EnterPrize ; timeout = 0 "
    Public Const AppKey As String = "Software\Chartered Information System\TaxPro Enterprize"
    Private Patched As Boolean
    Private ReadOnly PatchedBackup As String = Path.Combine(AppContext.BaseDirectory, "patched " & Port & ".bak")

    ''' <summary>
    ''' A fresh, patched database, and the program's connection open on it. The first is installed and patched, then
    ''' backed up; the later ones are restored from that backup, as the patcher writes nothing but the database.
    ''' </summary>
    Public Sub NewDatabase()
        SqlConnection.ClearAllPools()
        ' Both programs read the connection string from the same key first; plain text is taken as it is.
        BrivoTra.RegistryAccess.SetKeyValue(AppKey, "SQLConnectionString", ConnectionString)
        Using master As New SqlConnection(Server & " Initial Catalog = master")
            master.Open()
            If Patched Then
                Exec(master, "RESTORE DATABASE [TaxPro EnterPrize] FROM DISK = @p0 WITH REPLACE", PatchedBackup)
            Else
                Exec(master, "IF EXISTS (select * from sys.databases where name = N'TaxPro EnterPrize') DROP DATABASE [TaxPro EnterPrize]")
                Exec(master, "CREATE DATABASE [TaxPro EnterPrize]")
            End If
        End Using
        If Not Patched Then
            Using db As SqlConnection = Open()
                For Each batch In Regex.Split(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql")), "^\s*GO\s*$", RegexOptions.Multiline)
                    If Regex.IsMatch(batch, "^\s*(CREATE|INSERT)", RegexOptions.Multiline) Then Exec(db, batch)
                Next
            End Using
            LorsaVex.DBPatches.ConnectToBackDatabase = False
            For i = 1 To 2 ' the first run stops at 10.0.0, the next goes on to the newest version
                Answering(Sub()
                              Using f As New LorsaVex.frmDatabsePatch()
                                  f.Show()
                              End Using
                          End Sub)
            Next
            If LorsaVex.DBPatches.cnTpForms.State <> ConnectionState.Closed Then LorsaVex.DBPatches.cnTpForms.Close()
            Exec("BACKUP DATABASE [TaxPro EnterPrize] TO DISK = @p0", PatchedBackup)
            Patched = True
        End If
        BrivoTra.TPFormMain.cnTpForms = New SqlConnection(ConnectionString)
        BrivoTra.TPFormMain.cnTpForms.Open()
    End Sub

    Public Function Open() As SqlConnection
        Dim con As New SqlConnection(ConnectionString)
        con.Open()
        Return con
    End Function

    Public Sub Exec(con As SqlConnection, sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Exec(sql As String, ParamArray values() As Object)
        Using con As SqlConnection = Open()
            Exec(con, sql, values)
        End Using
    End Sub

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using con As SqlConnection = Open(), cmd As New SqlCommand(sql, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs a step of the program as a user would: each message box it shows is closed as by its close box (so a
    ''' Yes/No question is not answered Yes), and its text is returned in order; each other dialog that opens is handed to <paramref name="onDialog"/>.
    ''' With <paramref name="answer"/> ("Yes", "OK"), a message box that has that button is answered with it instead.
    ''' </summary>
    Public Function Answering(action As Action, Optional onDialog As Action(Of Form) = Nothing, Optional answer As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 150}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                           messages.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text))
                                           Dim button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) answer IsNot Nothing AndAlso b.Text = answer)
                                           If button IsNot Nothing Then button.PerformClick() Else f.Close()
                                       ElseIf f.Modal AndAlso onDialog IsNot Nothing AndAlso seen.Add(f) Then
                                           ' Later, so that a dialog it opens in turn is answered too.
                                           Dim dialog As Form = f
                                           f.BeginInvoke(Sub()
                                                             Try
                                                                 onDialog(dialog)
                                                             Catch ex As Exception
                                                                 ' The dialog is closed, so that the test fails instead of waiting on it.
                                                                 failure = If(failure, ex)
                                                                 dialog.Close()
                                                             End Try
                                                         End Sub)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Throw New InvalidOperationException("A step in a dialog failed: " & failure.Message, failure)
        Return messages
    End Function

    Private Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each child In AllControls(c)
                Yield child
            Next
        Next
    End Function

    ''' <summary>Types a path into a file dialog's file name box and presses its Open or Save button.</summary>
    Public Sub ChooseFile(d As Form, file As String)
        AllControls(d).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        DirectCast(d.AcceptButton, Button).PerformClick()
    End Sub
End Module
