' Stand-in for the Windows installers that the wizard fetches and runs (the .NET 4 packages, the
' VC++ runtime, the MySQL installer, setup.msi, the support tool) and for the installed program.
' stubs/start serves this one program under each of those names. Run as the MySQL installer it
' puts the mysql.exe that the wizard looks for; run as setup.msi it puts itself where the
' program is installed, under both spellings that the wizard uses (MediPaq.exe when it looks,
' medipaq.exe when it starts it), since this file system tells case apart and Windows does not;
' under any other name it only exits 0.
Module Program

    Function Main() As Integer
        Dim yo As String = System.Reflection.Assembly.GetEntryAssembly().Location
        Dim nombre As String = Path.GetFileName(yo).ToLowerInvariant()
        Dim programas As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim destinos As String() = {}
        If nombre.StartsWith("mysql-installer") Then
            destinos = {programas & "\MySQL\MySQL Server 5.6\bin\mysql.exe"}
        ElseIf nombre = "setup.msi" Then
            destinos = {programas & "\Bririno Software\MediPaq 2014\MediPaq.exe", programas & "\Bririno Software\MediPaq 2014\medipaq.exe"}
        End If
        For Each destino In destinos
            Directory.CreateDirectory(Path.GetDirectoryName(destino))
            File.Copy(yo, destino, True)
        Next
        Return 0
    End Function

End Module
