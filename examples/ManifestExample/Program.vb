' Fills a ProductInfo with one shortcut file, one COM+ file and one string registry value, writes
' it with XmlSerializer to Setup.manifest in the current folder, and reads it back with the same
' serializer before printing. The write stream is closed before the file is opened again for
' reading. Only the deserialized copy is printed, so anything the XML round trip drops shows up as
' a missing or default field.
Imports SetUpManifest

''' <summary>
''' Builds a manifest as SetUpSetUp does, writes it as Setup.manifest, reads it back as Setup.exe and
''' Configurator99 do, and prints what came back.
''' </summary>
Module Program

    Sub Main()
        Dim pi As New ProductInfo
        pi.Company = "Example Company"
        pi.Product = "Example Product"
        pi.Version = "1.0"
        ' MainApplication keeps the "[User Install Folder]" token in the same form as the file
        ' paths; Uninstall strips that token and prefixes the real destination.
        pi.MainApplication = "[User Install Folder]\Example.exe"
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = "[User Install Folder]\Example.exe", .Desktop = True, .StartMenu = True})
        pi.AddInstallFile(New InstallFile With {.InstallFilePath = "[User Install Folder]\bin\Example.dll", .RegisterAsComPlus = True})
        pi.AddRegistryKey(New RegistryKey With {.ID = "HKEY_LOCAL_MACHINE", .Key = "Software\Example Company\Example Product", .FieldName = "InstalledFolder", .ValueType = True, .StringValue = "[User Install Folder]"})
        ' LicenseKey is not assigned, so the final line reports CheckLicense on whatever key
        ' ProductInfo holds by default.
        pi.UserName = "not registered"

        Dim s As New XmlSerializer(GetType(ProductInfo))
        ' FileMode.Create truncates any earlier Setup.manifest, so the file holds only this
        ' object.
        Dim fs As New FileStream("Setup.manifest", FileMode.Create)
        s.Serialize(fs, pi)
        fs.Close()
        fs = New FileStream("Setup.manifest", FileMode.Open)
        ' Deserialize returns Object, hence the CType; one serializer instance serves both
        ' directions.
        Dim back As ProductInfo = CType(s.Deserialize(fs), ProductInfo)
        fs.Close()

        Console.WriteLine("Setup.manifest: " & back.Company & " / " & back.Product & " " & back.Version & ", main application " & back.MainApplication)
        ' Index 0 of both arrays is the empty slot that the programs skip.
        For i As Integer = 1 To back.InstallFilesLength - 1
            Dim f As InstallFile = back.GetInstallFile(i)
            Console.WriteLine("  file " & f.InstallFilePath & "  Desktop=" & f.Desktop & " StartMenu=" & f.StartMenu & " COM+=" & f.RegisterAsComPlus)
        Next
        For i As Integer = 1 To back.RegistryKeyLength - 1
            Dim r As RegistryKey = back.GetRegistryKey(i)
            Console.WriteLine("  registry " & r.ID & "\" & r.Key & "  " & r.FieldName & "=" & r.StringValue)
        Next
        Console.WriteLine("CheckLicense for '" & back.UserName & "' with key " & back.LicenseKey & ": " & back.CheckLicense())
    End Sub

End Module
