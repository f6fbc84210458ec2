Imports System.IO
Imports System.Reflection
Imports Xunit

'Runs the program's own code on the form's default instance, in DEMO mode as it starts here.
Public Class OGUTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Shared ReadOnly GDField As FieldInfo = GetType(OGU).GetField("GD", Flags)
    Private Shared ReadOnly Grouped As String() = {"# header", "", "mtllib m.mtl", "v 0 0 0", "g a", "usemtl x", "f 1", "usemtl y", "f 2", "g b", "usemtl x", "f 3", "g a", "usemtl x", "f 4"}

    Private Shared Function GetGD(name As String) As Object
        Return GDField.FieldType.GetField(name, Flags).GetValue(GDField.GetValue(OGU))
    End Function

    Private Shared Sub SetGD(name As String, value As Object)
        Dim gd As ValueType = CType(GDField.GetValue(OGU), ValueType)
        GDField.FieldType.GetField(name, Flags).SetValue(gd, value)
        GDField.SetValue(OGU, gd)
    End Sub

    Private Shared Function Run(name As String, ParamArray args() As Object) As Object
        Return GetType(OGU).GetMethod(name, Flags).Invoke(OGU, args)
    End Function

    'Writes the lines as an OBJ file and processes it as the Process button does.
    Private Shared Sub Process(lines As String())
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllLines(path, lines)
        SetGD("loadedFile", path)
        OGU.processFile()
        File.Delete(path)
    End Sub

    Private Shared Sub ReadSettings(ParamArray lines() As String)
        Run("readOGUSettings", New StreamReader(New MemoryStream(System.Text.Encoding.ASCII.GetBytes(String.Join(vbLf, lines)))))
    End Sub

    Private Shared Function Faces(list As Collection) As String
        Return String.Join(",", list.Cast(Of GUF).Select(Function(f) f.group & "/" & f.usemtl & "/" & f.face))
    End Function

    Private Shared Function Header() As IEnumerable(Of String)
        Return CType(GetGD("fileHeader"), Collection).Cast(Of String)()
    End Function

    Private Shared Function Items(list As ListBox) As String()
        Return list.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub ProcessSortsByGroupThenMaterialKeepsHeaderAndWritesNothingInDemo()
        Process(Grouped)
        Assert.Equal("a/x/1,a/y/2,b/x/3,a/x/4", Faces(OGU.oldList))
        Assert.Equal("a/x/1,a/x/4,a/y/2,b/x/3", Faces(OGU.newList))
        Assert.Equal(1, GetGD("objState"))
        Assert.Equal({"# header", "", "mtllib m.mtl", "v 0 0 0"}, Header())
        Assert.Equal("Processing finished...", OGU.lblStatus.Text)
    End Sub

    <Fact>
    Public Sub ProcessSortsByMaterialWithoutGroups()
        Process({"v 0 0 0", "f 0", "usemtl x", "f 1", "usemtl y", "f 2", "usemtl x", "f 3"})
        Assert.Equal("//0,/x/1,/y/2,/x/3", Faces(OGU.oldList))
        Assert.Equal("//0,/x/1,/x/3,/y/2", Faces(OGU.newList))
        Assert.Equal({"v 0 0 0"}, Header())
    End Sub

    <Fact>
    Public Sub ProcessKeepsFileOrderWithoutGroupsOrMaterials()
        Process({"v 0 0 0", "f 3", "vn 0 0 1", "f 1", "f 2"})
        Assert.Equal("//3,//1,//2", Faces(OGU.oldList))
        Assert.Equal("//3,//1,//2", Faces(OGU.newList))
        Assert.Equal({"v 0 0 0", "vn 0 0 1"}, Header())
    End Sub

    <Fact>
    Public Sub PreviewListsGroupsAndMaterialsOfOldAndNewList()
        Process(Grouped)
        ViewFiles.showFilesContents()
        Assert.Equal({"g a", "     usemtl x", "     usemtl y", "", "g b", "     usemtl x", "", "g a"}, Items(ViewFiles.lbOldFile))
        Assert.Equal({"g a", "     usemtl x", "     usemtl y", "", "g b", "     usemtl x"}, Items(ViewFiles.lbNewFile))
    End Sub

    <Fact>
    Public Sub WrongKeysAreRejectedAndOnlyAcceptedLengthsSetTheSerial()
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
        ReadSettings("AutoSave=False")
        Assert.False(CBool(GetGD("autoSave")))
        Assert.False(CBool(GetGD("saveEnabled")))
        Assert.False(OGU.mnuOptionsAutoSaveEnabled.Checked)

        ReadSettings("Other=True", "AutoSave")
        Assert.False(CBool(GetGD("autoSave")))

        ReadSettings("AutoSave=false")
        Assert.True(CBool(GetGD("autoSave")))
        Assert.True(CBool(GetGD("saveEnabled")))
        Assert.True(OGU.mnuOptionsAutoSaveEnabled.Checked)
    End Sub

    <Fact>
    Public Sub InitializeInDemoIgnoresSettingsFileAndDisablesAutoSave()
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
        Assert.Equal("a", Run("get_filename", "C:\m\a.obj"))
        Assert.Equal("a", Run("get_filename", "C:\v.1\a"))
        Assert.Equal("b.c", Run("get_filename", "/x/b.c.obj"))
    End Sub

End Class
