<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Each test starts Form1 as the program does, on a registry of its own (the test process's HOME)
'that holds the per-user Run key, as Windows does.
Public MustInherit Class Form1Test
    Protected Const RegKeyName As String = "Software\Sample Works\BmpZip2012"
    Protected Const RunKeyName As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Protected Const LargeHeight As Integer = 509
    Protected Const ProductName As String = "BmpZip 2012"

    Public Sub New()
        Registry.CurrentUser.DeleteSubKeyTree(RegKeyName, False)
        Registry.CurrentUser.CreateSubKey(RunKeyName).DeleteValue(ProductName, False)
    End Sub

    Protected Function StartForm1() As Form1
        WindowsApplication1.My.Forms.Form1 = Nothing
        Dim form As Form1 = WindowsApplication1.My.Forms.Form1
        form.Show()
        Return form
    End Function

    'Settings as Form1's SaveRegSettings writes them.
    Protected Sub SaveSettings(ByVal soundDir As String, ByVal fileTypes As String, ByVal lastPlayed As Integer,
                               Optional ByVal minimized As String = "Unchecked", Optional ByVal random As String = "Unchecked",
                               Optional ByVal startup As String = "Unchecked")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKeyName)
            key.SetValue("SoundDir", soundDir)
            key.SetValue("FileTypes", fileTypes)
            key.SetValue("LastPlayed", lastPlayed)
            key.SetValue("Startup", startup)
            key.SetValue("Minimized", minimized)
            key.SetValue("Random", random)
        End Using
    End Sub

    Protected Function Saved(ByVal name As String) As Object
        Return Registry.CurrentUser.OpenSubKey(RegKeyName).GetValue(name)
    End Function

    'A new folder holding the named files; each .wav or .au file is a WAV of one second.
    Protected Function NewFolder(ByVal ParamArray names() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each name As String In names
            Using writer As New BinaryWriter(File.Create(Path.Combine(folder, name)))
                If Not name.EndsWith(".txt") Then
                    writer.Write("RIFF".ToCharArray()) : writer.Write(36 + 8000) : writer.Write("WAVEfmt ".ToCharArray())
                    writer.Write(16) : writer.Write(CShort(1)) : writer.Write(CShort(1)) : writer.Write(8000) : writer.Write(8000)
                    writer.Write(CShort(1)) : writer.Write(CShort(8)) : writer.Write("data".ToCharArray()) : writer.Write(8000)
                    writer.Write(New Byte(7999) {})
                End If
            End Using
        Next
        Return folder
    End Function

    'Runs the message loop until the condition holds or the time is up.
    Protected Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Double) As Boolean
        Dim ends As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > ends
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    Protected Function Items(ByVal form As Form1) As String()
        Return form.lbExtensions.Items.Cast(Of String)().ToArray()
    End Function
End Class
