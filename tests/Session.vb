<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main form as the program opens it, started from a folder other than the program's, on a
''' dump that a test makes in a temporary folder, with a titles.txt of the test's own (none for
''' Nothing) beside the program for as long as the test runs.
''' </summary>
Public Class Session
    Implements IDisposable

    Public Const Titles As String = "RMGE01,Super Mario Galaxy" & vbLf & "RFNE01,Wii Fit" & vbLf

    Public ReadOnly Form As New NAND_GS_RESTORE
    Public ReadOnly Dump As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Destination As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ReadOnly titlesFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "titles.txt")
    ReadOnly shipped As String = File.ReadAllText(titlesFile)
    ReadOnly startFolder As String = Directory.GetCurrentDirectory()

    Public Sub New(titleLines As String, Optional showForm As Boolean = True)
        Directory.CreateDirectory(Path.Combine(Dump, "title", "00010004"))
        Directory.CreateDirectory(Destination)
        File.Delete(titlesFile)
        If titleLines IsNot Nothing Then File.WriteAllText(titlesFile, titleLines)
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Try
            If showForm Then Assert.Null(Answer(AddressOf Form.Show))
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>Makes title\type\folder\ in the dump with the given files (paths under data\).</summary>
    Public Sub Save(type As String, folder As String, ParamArray files() As String)
        For Each name In files
            Dim target = Path.Combine(Dump, "title", type, folder, "data", name)
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.WriteAllText(target, name)
        Next
    End Sub

    ''' <summary>Types the dump's path and lists its saves.</summary>
    Public Sub GetSaves()
        Control(Of TextBox)("txtboxNAND").Text = Dump
        Click("pbGetSaves")
    End Sub

    ''' <summary>Lists the dump's saves and moves them all to the restore list.</summary>
    Public Sub ChooseAll()
        GetSaves()
        Click("pbSavesSelect")
        Click("pbAdd")
    End Sub

    Public Function Control(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True).Single(), T)
    End Function

    Public Function Items(list As String) As String()
        Return Control(Of ListBox)(list).Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>Clicks the button and answers what it opens, as Answer does.</summary>
    Public Function Click(name As String, Optional folder As String = Nothing) As String
        Return Answer(Sub() Control(Of Button)(name).PerformClick(), folder)
    End Function

    ''' <summary>
    ''' Runs act and answers each modal window it opens: a folder dialog is given folder and
    ''' confirmed, or cancelled when folder is Nothing; a message is closed. Returns the last
    ''' message's text, or Nothing when no message opened.
    ''' </summary>
    Public Function Answer(act As Action, Optional folder As String = Nothing) As String
        Dim message As String = Nothing
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                    If Not answered.Add(box) Then Continue For
                    Dim dialog = TryCast(Field(box, "owner"), FolderBrowserDialog)
                    If dialog Is Nothing Then
                        message = CStr(Field(box, "msgbox_text"))
                        box.Close()
                    ElseIf folder Is Nothing Then
                        box.Close()
                    Else
                        dialog.SelectedPath = folder
                        box.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return message
    End Function

    Private Shared Function Field(target As Object, name As String) As Object
        Dim info = target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return info?.GetValue(target)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.SetCurrentDirectory(startFolder)
        File.WriteAllText(titlesFile, shipped)
        Directory.Delete(Dump, True)
        Directory.Delete(Destination, True)
    End Sub
End Class
