Imports System.Reflection

' The program keeps its state in modules and default form instances: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the program's default form instances (My.Forms of App.exe) and a data
''' folder made from the shipped data files.
''' </summary>
Public Module TestSupport

    Public ReadOnly DataSource As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")

    ''' <summary>
    ''' The default instance the program reaches as FormName (My.Forms.FormName of App.exe).
    ''' </summary>
    Public Function DefaultForm(Of T)() As T
        Dim forms As Object = MyForms()
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    ''' <summary>My.Forms of App.exe, which holds the default instances.</summary>
    Public Function MyForms() As Object
        Return GetType(FormMain).Assembly.GetType("My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
    End Function

    ''' <summary>
    ''' A new NSDossier holding the shipped protocols and sites, with the protocols loaded as the
    ''' entry chooser loads them.
    ''' </summary>
    Public Function NewDataFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ereleve-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(folder)
        For Each f As String In {"XML_ProtocolDef.xml", "SitesMares.txt"}
            File.Copy(Path.Combine(DataSource, f), folder & f)
        Next
        DefaultForm(Of FormMain)().NSDossier = folder
        ' The keyboard panel that FormMain's load makes: the entry screens show it on focus.
        Fonctions.ClSIP = New ClassInputPannel
        DefaultForm(Of frmEntryChoixProtocol)().olistProtocoles = New clsProtocolesList(folder & "XML_ProtocolDef.xml")
        oProtocolsCurrentListObs = New Hashtable
        Return folder
    End Function

    ''' <summary>
    ''' The program's start as FormMain.Load runs it: backups, pictures, observers and projects of
    ''' the day are read from NSDossier.
    ''' </summary>
    Public Sub LoadMainForm()
        Dim main As FormMain = DefaultForm(Of FormMain)()
        GetType(FormMain).GetMethod("FormMain_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, {main, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs a step of a screen; a message box it opens is closed and its title returned, so a
    ''' broken job fails the test instead of waiting for a tap.
    ''' </summary>
    Public Function Dialogs(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                       If f.Modal Then seen.Add(f.Text) : f.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>A tap on a control (the screens' buttons are often picture boxes).</summary>
    Public Sub Tap(ByVal ctl As Windows.Forms.Control)
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>A control of a form by its name, as a person finds it on the screen.</summary>
    Public Function Find(Of T As Windows.Forms.Control)(ByVal form As Windows.Forms.Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Function NewStation(ByVal wpt As String) As ClsStation
        Return New ClsStation(New DateTime(2026, 12, 15, 10, 30, 0), wpt, 5.7321, 45.2104, 215.5, 1.2, 8.4, 3, "Mare de la Croix", "berge", 1, "Alice", 2, "Mares 2026", 1)
    End Function

    Public Function NewObservation(ByVal ParamArray idNameValue() As String) As List(Of clsProtocolFieldValue)
        Dim values As New List(Of clsProtocolFieldValue)
        For i As Integer = 0 To idNameValue.Length - 1 Step 3
            values.Add(New clsProtocolFieldValue(CShort(idNameValue(i)), idNameValue(i + 1), idNameValue(i + 2)))
        Next
        Return values
    End Function

End Module
