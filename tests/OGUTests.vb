Imports System.IO
Imports System.Reflection
Imports Xunit

'Runs the program's own code on the form's default instance, in DEMO mode as it starts here.
Public Class OGUTests

    ''' <summary>
    ''' These flags reach both public and private instance members, so the tests can read the form's
    ''' private fields and call its private methods.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    ''' <summary>
    ''' GD is a value-type field on OGU that holds the state these tests inspect.
    ''' </summary>
    Private Shared ReadOnly GDField As FieldInfo = GetType(OGU).GetField("GD", Flags)
    ''' <summary>
    ''' Four lines come before the first group, then faces 1 to 4 under groups a, b, a with
    ''' materials x, y, x, x. Group a comes back after b, so sorting has to merge both blocks of a.
    ''' </summary>
    Private Shared ReadOnly Grouped As String() = {"# header", "", "mtllib m.mtl", "v 0 0 0", "g a", "usemtl x", "f 1", "usemtl y", "f 2", "g b", "usemtl x", "f 3", "g a", "usemtl x", "f 4"}

    ''' <summary>
    ''' Reads one member of GD from the given form, or from the default OGU instance when no form is
    ''' given.
    ''' </summary>
    Private Shared Function GetGD(name As String, Optional form As OGU = Nothing) As Object
        Return GDField.FieldType.GetField(name, Flags).GetValue(GDField.GetValue(If(form, OGU)))
    End Function

    ''' <summary>
    ''' GetValue returns a boxed copy of the struct. The member is set inside that box and the box
    ''' is written back, because without the write-back the change would be lost.
    ''' </summary>
    Private Shared Sub SetGD(name As String, value As Object)
        Dim gd As ValueType = CType(GDField.GetValue(OGU), ValueType)
        GDField.FieldType.GetField(name, Flags).SetValue(gd, value)
        GDField.SetValue(OGU, gd)
    End Sub

    ''' <summary>
    ''' Any exception from the invoked member reaches the test wrapped in a
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Function Run(name As String, ParamArray args() As Object) As Object
        Return GetType(OGU).GetMethod(name, Flags).Invoke(OGU, args)
    End Function

    'Writes the lines as an OBJ file (a temporary one unless a path is given), processes it as the
    'Process button does and deletes it.
    Private Shared Sub Process(lines As String(), Optional path As String = Nothing)
        path = If(path, IO.Path.GetTempFileName())
        File.WriteAllLines(path, lines)
        ' Sets loadedFile as loadFile does after OK, so processFile works on this file without any
        ' dialog.
        SetGD("loadedFile", path)
        OGU.processFile()
        File.Delete(path)
    End Sub

    Private Shared Sub ReadSettings(ParamArray lines() As String)
        ' The lines are joined with LF into an in-memory ASCII stream, so readOGUSettings parses
        ' them as a file's contents without touching disk.
        Run("readOGUSettings", New StreamReader(New MemoryStream(System.Text.Encoding.ASCII.GetBytes(String.Join(vbLf, lines)))))
    End Sub

    ''' <summary>
    ''' Each GUF becomes group/usemtl/face. An empty group or material leaves nothing between the
    ''' slashes, as in "//0".
    ''' </summary>
    Private Shared Function Faces(list As Collection) As String
        Return String.Join(",", list.Cast(Of GUF).Select(Function(f) f.group & "/" & f.usemtl & "/" & f.face))
    End Function

    Private Shared Function Header() As IEnumerable(Of String)
        ' Cast to strings so Assert.Equal can compare the header with an array.
        Return CType(GetGD("fileHeader"), Collection).Cast(Of String)()
    End Function

    Private Shared Function Items(list As ListBox) As String()
        Return list.Items.Cast(Of String).ToArray()
    End Function

    'Runs the call and answers the first modal window it opens: with the result, or, for the open file
    'dialog, by typing the path into the box beside its Open button. Returns how many it answered.
    Private Shared Function Answer(result As System.Windows.Forms.DialogResult, act As Action, Optional path As String = Nothing) As Integer
        Dim answered As Integer = 0
        ' Ticks of this forms timer arrive through the message loop that the modal dialog keeps
        ' pumping, so polling goes on while act is blocked.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' The first open form with Modal set is taken as the dialog. Until one exists,
                ' each tick returns and polling repeats every 100 ms.
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                ' Stopping here answers only one dialog per call, so Answer returns 0 or 1.
                timer.Stop()
                answered += 1
                If path Is Nothing Then
                    ' Setting DialogResult on a modal form closes it and makes ShowDialog return
                    ' that value.
                    dialog.DialogResult = result
                Else
                    ' The file name box is taken to be the ComboBox level with the Open button.
                    ' The path is typed into it and Open is clicked.
                    Dim all As List(Of Control) = AllControls(dialog)
                    Dim open As Button = all.OfType(Of Button).First(Function(b) b.Text = "Open")
                    all.OfType(Of ComboBox).First(Function(c) c.Top = open.Top).Text = path
                    open.PerformClick()
                End If
            End Sub
        timer.Start()
        Try
            act()
        Finally
            ' Disposing in Finally ends polling even if act throws or no dialog showed, so this
            ' timer cannot answer a later test's dialog.
            timer.Dispose()
        End Try
        Return answered
    End Function

    ''' <summary>
    ''' Depth-first walk that lists each control before its own children.
    ''' </summary>
    Private Shared Function AllControls(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(AllControls(child))
        Next
        Return all
    End Function

    <Fact>
    Public Sub ProcessSortsByGroupThenMaterialKeepsHeaderAndWritesNothingInDemo()
        Process(Grouped)
        ' oldList keeps file order.
        Assert.Equal("a/x/1,a/y/2,b/x/3,a/x/4", Faces(OGU.oldList))
        ' newList orders groups by first appearance, materials by first appearance within each
        ' group, and keeps file order for ties, giving a/x/1, a/x/4, a/y/2, b/x/3.
        Assert.Equal("a/x/1,a/x/4,a/y/2,b/x/3", Faces(OGU.newList))
        Assert.Equal(1, GetGD("objState"))
        Assert.Equal({"# header", "", "mtllib m.mtl", "v 0 0 0"}, Header())
        Assert.Equal("Processing finished...", OGU.lblStatus.Text)

        ' A second run on the same form shows nothing from the first carries over. Faces without
        ' usemtl are sorted by group alone, so 3 joins 1.
        Process({"g a", "f 1", "g b", "f 2", "g a", "f 3"})
        Assert.Equal(1, GetGD("objState"))
        Assert.Equal("a//1,a//3,b//2", Faces(OGU.newList))
    End Sub

    <Fact>
    Public Sub ProcessSortsByMaterialWithoutGroups()
        ' With no groups, faces sort by material. "f 0" comes before any usemtl, so its material
        ' is empty and it stays first.
        Process({"v 0 0 0", "f 0", "usemtl x", "f 1", "usemtl y", "f 2", "usemtl x", "f 3"})
        Assert.Equal("//0,/x/1,/y/2,/x/3", Faces(OGU.oldList))
        Assert.Equal("//0,/x/1,/x/3,/y/2", Faces(OGU.newList))
        Assert.Equal({"v 0 0 0"}, Header())
    End Sub

    <Fact>
    Public Sub ProcessKeepsFileOrderWithoutGroupsOrMaterials()
        ' "vn" after a face still ends up in the header. With neither groups nor materials,
        ' newList matches file order.
        Process({"v 0 0 0", "f 3", "vn 0 0 1", "f 1", "f 2"})
        Assert.Equal("//3,//1,//2", Faces(OGU.oldList))
        Assert.Equal("//3,//1,//2", Faces(OGU.newList))
        Assert.Equal({"v 0 0 0", "vn 0 0 1"}, Header())
    End Sub

    <Fact>
    Public Sub PreviewListsGroupsAndMaterialsOfOldAndNewList()
        Process(Grouped)
        ViewFiles.showFilesContents()
        ' The old preview lists each group line, with its materials indented five spaces and a
        ' blank line between groups. The new preview shows a once, because its blocks were merged.
        Assert.Equal({"g a", "     usemtl x", "     usemtl y", "", "g b", "     usemtl x", "", "g a"}, Items(ViewFiles.lbOldFile))
        Assert.Equal({"g a", "     usemtl x", "     usemtl y", "", "g b", "     usemtl x"}, Items(ViewFiles.lbNewFile))
    End Sub

    <Fact>
    Public Sub WrongKeysAreRejectedAndOnlyAcceptedLengthsSetTheSerial()
        ' Each of the three keys is rejected. OGU_Serial reads 12345 afterwards every time, even
        ' after it is cleared before the second run.
        OGU.OGU_UserKey = "AAA1AAAAAA2AAAAAA3AAAAAA4AAAAAA5AA"
        Run("Validate_ProductKey")
        Assert.False(OGU.OGU_Valid)
        Assert.Equal("12345", OGU.OGU_Serial)

        OGU.OGU_UserKey = "AAA1AAAAA2AAAAA3AAAAA4AAAAA5AA"
        OGU.OGU_Serial = ""
        Run("Validate_ProductKey")
        Assert.False(OGU.OGU_Valid)
        Assert.Equal("12345", OGU.OGU_Serial)

        OGU.OGU_UserKey = "AAA1AAAAA2AAAAA3AAAAA4AAAAA5A"
        Run("Validate_ProductKey")
        Assert.False(OGU.OGU_Valid)
        Assert.Equal("12345", OGU.OGU_Serial)
    End Sub

    <Fact>
    Public Sub ReadSettingsTurnsAutoSaveOffOnlyForExactlyFalse()
        ' Only the exact text AutoSave=False turns auto-save off and unchecks the menu item.
        ReadSettings("AutoSave=False")
        Assert.False(CBool(GetGD("autoSave")))
        Assert.False(CBool(GetGD("saveEnabled")))
        Assert.False(OGU.mnuOptionsAutoSaveEnabled.Checked)

        ' No matching AutoSave line leaves the earlier False in place.
        ReadSettings("Other=True", "AutoSave")
        Assert.False(CBool(GetGD("autoSave")))

        ' The lowercase value does not match, so auto-save is turned back on.
        ReadSettings("AutoSave=false")
        Assert.True(CBool(GetGD("autoSave")))
        Assert.True(CBool(GetGD("saveEnabled")))
        Assert.True(OGU.mnuOptionsAutoSaveEnabled.Checked)
    End Sub

    <Fact>
    Public Sub InitializeInDemoIgnoresSettingsFileAndDisablesAutoSave()
        ' OGU.ini is written into the temp folder made current, and the old folder is restored in
        ' Finally, so that initialize finds a file asking for auto-save off.
        Dim folder As String = CurDir()
        ChDir(IO.Path.GetTempPath())
        File.WriteAllText("OGU.ini", "AutoSave=False" & vbLf)
        Try
            OGU.initialize()
        Finally
            File.Delete("OGU.ini")
            ChDir(folder)
        End Try
        Assert.True(CBool(GetGD("autoSave")))
        Assert.False(OGU.mnuOptionsAutoSaveEnabled.Enabled)
    End Sub

    <Fact>
    Public Sub GetFilenameDropsFolderAndLastExtension()
        ' The dot in the folder name "v.1" is not taken as an extension. In "b.c.obj" only the
        ' last extension is dropped.
        Assert.Equal("a", Run("get_filename", "C:\m\a.obj"))
        Assert.Equal("a", Run("get_filename", "C:\v.1\a"))
        Assert.Equal("b.c", Run("get_filename", "/x/b.c.obj"))
    End Sub

    <Fact>
    Public Sub LoadSetsTheFileOrReturnsOneWhenCancelled()
        ' A fixed name gives a path that is known both for typing into the dialog and for the
        ' assertions.
        Dim path As String = IO.Path.GetTempPath() & "OGULoad.obj"
        File.WriteAllLines(path, Grouped)
        Dim result As Object = Nothing
        Try
            Answer(System.Windows.Forms.DialogResult.OK, Sub() result = OGU.loadFile(), path)
        Finally
            File.Delete(path)
        End Try
        ' loadFile returns 0 when a file is chosen and 1 when the dialog is cancelled.
        Assert.Equal(0, result)
        Assert.Equal(path, OGU.lblLoadedFileName.Text)
        Assert.Equal(path, GetGD("loadedFile"))
        Assert.Equal("File loaded, waiting to be processed...", OGU.lblStatus.Text)

        Answer(System.Windows.Forms.DialogResult.Cancel, Sub() result = OGU.loadFile())
        Assert.Equal(1, result)
    End Sub

    <Fact>
    Public Sub StopAsksAndStopsOnlyOnOK()
        OGU.initialize()
        OGU.lblStatus.Text = "Sorting file..."
        ' Cancel leaves stopProcess at 0 and the status unchanged. OK then sets it to 1 and
        ' reports the stop.
        Answer(System.Windows.Forms.DialogResult.Cancel, Sub() Run("btnStop_Click", Nothing, EventArgs.Empty))
        Assert.Equal(0, GetGD("stopProcess"))
        Assert.Equal("Sorting file...", OGU.lblStatus.Text)

        Answer(System.Windows.Forms.DialogResult.OK, Sub() Run("btnStop_Click", Nothing, EventArgs.Empty))
        Assert.Equal(1, GetGD("stopProcess"))
        Assert.Equal("Stopped processing...", OGU.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub SaveAsInDemoOnlyTellsThatItCannotSave()
        ' Process deletes its input file, so any file left in this folder afterwards would be
        ' saved output.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "OGUSave")
        Directory.CreateDirectory(folder)
        Dim saved As String = OGU.lblSavedFileName.Text
        Dim answered As Integer
        Try
            Process(Grouped, IO.Path.Combine(folder, "a.obj"))
            ' Save is answered through exactly one dialog, and neither a file nor the saved label
            ' changes.
            answered = Answer(System.Windows.Forms.DialogResult.OK, Sub() Run("btnSave_Click", Nothing, EventArgs.Empty))
            Assert.Empty(Directory.GetFiles(folder))
        Finally
            Directory.Delete(folder, True)
        End Try
        Assert.Equal(1, answered)
        Assert.Equal(saved, OGU.lblSavedFileName.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAndVendorAndClosesOnOK()
        Run("AboutToolStripMenuItem1_Click", Nothing, EventArgs.Empty)
        ' abtOGU is the default instance, the same one the menu handler showed.
        Dim about As abtOGU = abtOGU
        Assert.True(about.Visible)
        Assert.Equal("Version 2.03", about.lblVersion.Text)
        Assert.Equal(OGU.OGU_Vendor, about.lblVendor.Text)
        about.btnOK.PerformClick()
        Assert.False(about.Visible)
    End Sub

    <Fact>
    Public Sub HelpShowsHelpTextAndClosesOnOK()
        Run("OGUHelpToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Dim help As HelpBox1 = HelpBox1
        Assert.True(help.Visible)
        Assert.Contains("Load", help.txtHelp.Text)
        help.btnOK.PerformClick()
        Assert.False(help.Visible)
    End Sub

    <Fact>
    Public Sub ExitAsksAndClosesOnlyOnOK()
        ' Cancel keeps the form open and leaves exitButton False.
        Answer(System.Windows.Forms.DialogResult.Cancel, Sub() OGU.exitOGU())
        Assert.False(OGU.IsDisposed)
        Assert.False(CBool(GetGD("exitButton")))

        ' With stopProcess at 1, cancelling the closing prompt sets e.Cancel so the form stays
        ' open, and stopProcess is reset to 0.
        SetGD("stopProcess", 1)
        Dim e As New FormClosingEventArgs(CloseReason.UserClosing, False)
        Answer(System.Windows.Forms.DialogResult.Cancel, Sub() Run("Form_FormClosing", Nothing, e))
        Assert.True(e.Cancel)
        Assert.Equal(0, GetGD("stopProcess"))

        ' A new instance is closed here, so the default form used by the other tests stays alive.
        ' GetGD reads exitButton from this instance.
        Dim form As New OGU()
        Answer(System.Windows.Forms.DialogResult.OK, Sub() form.exitOGU())
        Assert.True(CBool(GetGD("exitButton", form)))
        Assert.True(form.IsDisposed)
    End Sub

End Class
