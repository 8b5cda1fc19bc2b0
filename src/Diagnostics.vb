''' <summary>
''' Builds a plain-text diagnostics report from three sections (application details, a listing of
''' the application directory's files, and computer details), each returned as a string by its own
''' shared helper. Every helper runs under On Error Resume Next, so a lookup that throws only skips
''' that statement and the report keeps whatever text was gathered.
''' </summary>
Public Class Diagnostics
    Public Shared Function GetDiagnosticsReport() As String
        Dim Report As New System.Text.StringBuilder


        Report.AppendLine("Application Info:")
        Report.AppendLine(AppInfo())
        ' Each helper's text already ends with a newline, so this extra AppendLine leaves a blank
        ' line before the next heading.
        Report.AppendLine()

        Report.AppendLine("Files:")
        Report.AppendLine(FilesInfo(My.Application.Info.DirectoryPath))
        Report.AppendLine()

        Report.AppendLine("Computer Info:")
        Report.AppendLine(ComputerInfo())


        Return Report.ToString
    End Function

    Private Shared Function FilesInfo(ByVal Dir As String) As String
        Dim B As New System.Text.StringBuilder

        'this will make the method fail silently if there is an error
        On Error Resume Next
        ' The directory path heads the listing so the tab-indented file lines below belong to it.
        B.AppendLine(Dir)

        ' GetFiles with no search option returns top-level files only; subfolders are not listed.
        For Each FileName As String In My.Computer.FileSystem.GetFiles(Dir)
            Dim fi As System.IO.FileInfo

            fi = My.Computer.FileSystem.GetFileInfo(FileName)
            ' Times are in UTC, and Int truncates the size to whole kilobytes: a 1536-byte file
            ' shows as 1k, and anything under 1024 bytes shows as 0k.
            B.AppendLine(vbTab & fi.Name & vbTab & fi.CreationTimeUtc & vbTab & fi.LastAccessTimeUtc & vbTab & fi.LastWriteTimeUtc & vbTab & Int(fi.Length / 1024) & "k")
        Next

        Return B.ToString
    End Function

    Private Shared Function AppInfo() As String
        Dim B As New System.Text.StringBuilder

        'this will make the method fail silently if there is an error
        On Error Resume Next

        With My.Application.Info
            B.AppendLine("Product Name:" & .ProductName)
            B.AppendLine("Title:" & .Title)
            B.AppendLine("Assembly Name:" & .AssemblyName)
            B.AppendLine("Version" & .Version.ToString)
            B.AppendLine("Company Name:" & .CompanyName)
            B.AppendLine("Copyright:" & .Copyright)
            B.AppendLine("Desc:" & .Description)
            B.AppendLine("Directory Path:" & .DirectoryPath)
            B.AppendLine("Trademark:" & .Trademark)
            B.AppendLine("WorkingSet:" & .WorkingSet)
        End With

        B.AppendLine("Open Forms:")
        ' Forms are listed by their Name property as they stand at the moment of the call.
        For Each frm As System.Windows.Forms.Form In My.Application.OpenForms
            B.AppendLine(frm.Name)
        Next
        B.AppendLine("End Open Forms")

        B.AppendLine("App UI Culture:" & My.Application.UICulture.ToString)

        B.AppendLine("Loaded Assemblies")
        For Each asm As System.Reflection.Assembly In My.Application.Info.LoadedAssemblies
            B.AppendLine(asm.FullName)
        Next

        Return B.ToString
    End Function

    Private Shared Function ComputerInfo() As String
        Dim B As New System.Text.StringBuilder

        'this will make the method fail silently if there is an error
        On Error Resume Next

        With My.Computer.Info
            B.AppendLine("OS Name:" & .OSFullName)
            B.AppendLine("OS Platform:" & .OSPlatform)
            B.AppendLine("OS Version:" & .OSVersion)
            B.AppendLine("Physical Mem:" & .TotalPhysicalMemory)
            B.AppendLine("UI Culture:" & .InstalledUICulture.DisplayName)
            B.AppendLine("Avail Physical Memory:" & .AvailablePhysicalMemory.ToString)
        End With

        ' IsAvailable reports whether any network connection is up, not whether a given host can
        ' be reached.
        B.AppendLine("Network Available:" & My.Computer.Network.IsAvailable)

        Return B.ToString
    End Function
End Class
