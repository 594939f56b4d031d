' Stand-in (not the real product) for the framework's output-file handling: where grid output,
' quick-view text and print-screen images are written.

Imports System.IO

Namespace TELTANORSystem.GUI

    Friend Module GuiOutputFiles

        ' The full path for fileName in folder location (or, when blank, the user's temp folder),
        ' creating the folder.
        Friend Function OutputFilePath(location As String, fileName As String) As String
            Dim folder As String = location
            If String.IsNullOrWhiteSpace(folder) Then
                folder = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
            End If
            folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, fileName)
        End Function

    End Module

End Namespace
