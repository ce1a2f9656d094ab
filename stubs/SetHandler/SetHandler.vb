Imports Microsoft.Win32

''' <summary>
''' Stand-in for the SetHandler.exe that Gopher Browser starts from its own folder: registers
''' gopher: links to the GopherBrowser.exe beside it, under HKEY_CLASSES_ROOT\gopher.
''' </summary>
Module SetHandler

    Sub Main()
        Dim strFolder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location)
        Dim strApp As String = IO.Path.Combine(strFolder, "GopherBrowser.exe")
        Using regKey As RegistryKey = Registry.ClassesRoot.CreateSubKey("gopher")
            regKey.SetValue("", "URL:Gopher Protocol")
            regKey.SetValue("URL Protocol", "")
        End Using
        Using regKey As RegistryKey = Registry.ClassesRoot.CreateSubKey("gopher\shell\open\command")
            regKey.SetValue("", """" & strApp & """ ""%1""")
        End Using
        Console.WriteLine("gopher: links now open " & strApp)
    End Sub

End Module
