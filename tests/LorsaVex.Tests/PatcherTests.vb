Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' The patcher's jobs on the database stand-in (started by .ci/run on 127.0.0.1, port SQLSTANDIN_PORT or 1433): the patch run from the base
''' schema, and backup and restore through frmBackUp. The connection string reaches 004 the way 006 and 005 leave it,
''' encoded by the installer's TPUtility, in the key that ConnectToDatabase reads first.
''' </summary>
Public Class PatcherTests
    Implements IDisposable

    Shared ReadOnly Server As String = "Data Source =127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT"), "1433") & " ; Integrated Security=False ; User Id=sa ; Password=sa ;"
    Const AppKey As String = "Software\Chartered Information System\TaxPro Enterprize"
    Private ReadOnly Messages As New List(Of String)
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "lorsavex-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Work)
        ' The connection string in the form the installer writes it.
        RegistryAccess.SetKeyValue(AppKey, "SQLConnectionString", New TPUtility.TPUtility().EncryptString(Server & " Initial Catalog = TaxPro EnterPrize ; timeout=30 "))
        DBPatches.ConnectToBackDatabase = False
        NewDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(AppKey).DeleteValue("SQLConnectionString", False)
        File.Delete(Path.Combine(Application.StartupPath, "EnterPrize Auto Backup.xml"))
        If DBPatches.cnTpForms.State <> ConnectionState.Closed Then DBPatches.cnTpForms.Close()
        SqlConnection.ClearAllPools()
        Directory.Delete(Work, True)
    End Sub

    ' The database as the installer attaches it: the base schema script in [TaxPro EnterPrize].
    Private Sub NewDatabase()
        Using master As New SqlConnection(Server & " Initial Catalog = master")
            master.Open()
            Exec(master, "IF EXISTS (select * from sys.databases where name = N'TaxPro EnterPrize') DROP DATABASE [TaxPro EnterPrize]")
            Exec(master, "CREATE DATABASE [TaxPro EnterPrize]")
        End Using
        Using db As SqlConnection = Open()
            For Each batch In Regex.Split(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "TaxPro EnterPrize.sql")), "^\s*GO\s*$", RegexOptions.Multiline)
                If Regex.IsMatch(batch, "^\s*(CREATE|INSERT)", RegexOptions.Multiline) Then Exec(db, batch)
            Next
        End Using
    End Sub

    Private Shared Function Open() As SqlConnection
        Dim con As New SqlConnection(Server & " Initial Catalog = TaxPro EnterPrize")
        con.Open()
        Return con
    End Function

    Private Shared Sub Exec(con As SqlConnection, sql As String)
        Using cmd As New SqlCommand(sql, con)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        Using con As SqlConnection = Open(), cmd As New SqlCommand(sql, con)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Runs a step of the program as the user would, answering each message box it shows with OK and keeping its text.
    Private Sub Answering(action As Action)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then
                                           Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                           Messages.Add(If(field IsNot Nothing, CStr(field.GetValue(f)), f.Text))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
    End Sub

    Private Sub PatchRun()
        Answering(Sub()
                      Using f As New frmDatabsePatch()
                          f.Show()
                      End Using
                  End Sub)
    End Sub

    <Fact>
    Public Sub PatchRunsBringTheBaseDatabaseToTheNewestVersion()
        ' From 8.0.0 the Major <= 9 path climbs case by case and stops at 10.0.0 ("10.0.0" < "9.8.0" as text);
        ' the next launch takes the Major > 9 path through every step to 19.0.0.
        ' The 9.8.0 step moves the deduction codes from 24 up by one; that happens once, not on every launch.
        Using con As SqlConnection = Open(), cmd As New SqlCommand("Insert Into [Deduction] (AssesseeNo, AY, Deduction) Values (@No, @AY, @Deduction)", con)
            cmd.Parameters.AddWithValue("@No", 1)
            cmd.Parameters.AddWithValue("@AY", "2024")
            cmd.Parameters.AddWithValue("@Deduction", 24)
            cmd.ExecuteNonQuery()
        End Using
        PatchRun()
        Assert.Equal({"Database updated to 10.0.0"}, Messages)
        Assert.Equal("10.0.0", Scalar("Select Max(Version) From [DatabaseVersion]"))
        PatchRun()
        Assert.Equal("Database updated to 19.0.0", Messages.Last())
        Assert.Equal("19.0.0", Scalar("Select Version From [DatabaseVersion]"))
        Assert.Equal(25, CInt(Scalar("Select Deduction From [Deduction]")))
        ' Tables that only the patches create, from the first step (8.1.0) to the 11.1 to 12.1 step.
        For Each table In {"Employee TDS Adjustment Details", "Monthly Salary Details", "FormA", "GratuityNomineeDetails"}
            Assert.Equal(1, CInt(Scalar("Select Count(*) From INFORMATION_SCHEMA.COLUMNS Where Table_Name='" & table & "' And Ordinal_Position=1")))
        Next
    End Sub

    <Fact>
    Public Sub PatchRunOnAMonthFirstMachineDatesTheProfessionTaxSlabsFromFirstApril2008()
        ' The base [PT Slabs Details] has no PTWEF, so the 9.4.0 step adds it and dates every slab 1 April 2008.
        Using con As SqlConnection = Open()
            Exec(con, "Insert Into [PT Slabs Details] (DeductorAssesseeNo, State, intRowNO, FromRs, ToRs, PtPayable) Values (1, 'Maharashtra', '1', '0', '5000', '0')")
            Exec(con, "Insert Into [PT Slabs Details] (DeductorAssesseeNo, State, intRowNO, FromRs, ToRs, PtPayable) Values (1, 'Maharashtra', '2', '5001', '10000', '175')")
        End Using
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            PatchRun()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Equal({"Database updated to 10.0.0"}, Messages)
        Assert.Equal(New Date(2008, 4, 1), CDate(Scalar("Select Min(PTWEF) From [PT Slabs Details]")))
        Assert.Equal(New Date(2008, 4, 1), CDate(Scalar("Select Max(PTWEF) From [PT Slabs Details]")))
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [PT Slabs Details] Where SlabCount=2")))
    End Sub

    <Fact>
    Public Sub BackUpAndRestoreThroughTheBackUpForm()
        File.WriteAllText(Path.Combine(Application.StartupPath, "EnterPrize Auto Backup.xml"),
                          "<NewDataSet><BackUpPath><Path>" & Work & "</Path></BackUpPath></NewDataSet>")
        Dim bak As String = Path.Combine(Work, Format(Today, "dd MMM yyyy") & ".bak")
        ' The restore copies the file to C:\TempBackUp for the server to read. Mono, like the stand-in, puts a C:\ path
        ' in the working folder, and .ci/run starts the stand-in in the repository's folder.
        Dim oldDir As String = Environment.CurrentDirectory
        Dim drive As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", "C:"))
        Dim hadDrive As Boolean = Directory.Exists(drive)
        Dim f As New frmBackUp()
        Try
            Answering(Sub() f.Show())
            Assert.Equal(Work, f.txtBNackUpPath.Text)
            Answering(Sub() f.btnBackUp.PerformClick())
            Assert.True(File.Exists(bak), String.Join(" | ", Messages))
            Assert.StartsWith("Backup & Restore Manager has successfully backed up", Messages.Last())

            Using con As SqlConnection = Open()
                Exec(con, "Delete From [DatabaseVersion]")
            End Using
            f.txtRestorePath.Text = bak
            Environment.CurrentDirectory = Path.GetDirectoryName(drive)
            Answering(Sub() f.btnRestore.PerformClick())
            Assert.Equal("Back & Restore Manager has successfully restored the data.", Messages.Last())
            Assert.Equal("8.0.0", Scalar("Select Version From [DatabaseVersion]"))
        Finally
            f.Dispose()
            Environment.CurrentDirectory = oldDir
            If Not hadDrive AndAlso Directory.Exists(drive) Then Directory.Delete(drive, True)
        End Try
    End Sub
End Class
