' Stand-in (not the real product) for TELTANORSystem.TELTANORNetBase.TELTANORExceptionManager: exception
' text, the exception log and the report e-mail (written to a file; there is no mail server here).
Imports System.IO

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORExceptionManager

        ''' <summary>Type, message and stack trace of the exception and of each inner exception.</summary>
        Public Shared Function GetExceptionDetail(ex As Exception) As String
            Dim sb As New System.Text.StringBuilder()
            Dim current As Exception = ex
            Dim depth As Integer = 0
            While current IsNot Nothing
                If depth > 0 Then sb.AppendLine().AppendLine("Inner exception (" & depth & "):")
                sb.AppendLine("Type: " & current.GetType().FullName)
                sb.AppendLine("Message: " & current.Message)
                sb.AppendLine("Stack trace:")
                sb.AppendLine(If(current.StackTrace, "(none)"))
                current = current.InnerException
                depth += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>Appends the exception to "LORRALIN.log" in the data folder.</summary>
        Public Shared Sub LogException(ex As Exception, b As Boolean)
            Try
                Append("LORRALIN.log", Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & TELTANORGlobal.ApplicationFriendlyName &
                       "  user " & TELTANORClass.UserName & Environment.NewLine & GetExceptionDetail(ex))
            Catch
            End Try
        End Sub

        ''' <summary>Writes the report it would e-mail to "LORRALIN.email.txt" in the data folder.</summary>
        Public Shared Sub EmailException(ex As Exception)
            Try
                Append("LORRALIN.email.txt",
                       "Date: " & Now.ToString("yyyy-MM-dd HH:mm:ss") & Environment.NewLine &
                       "Subject: Exception in " & TELTANORGlobal.ApplicationFriendlyName & ": " & If(ex Is Nothing, "", ex.Message) & Environment.NewLine &
                       "User: " & TELTANORClass.UserName & "  District: " & TELTANORClass.UserDiNo & "  Year: " & TELTANORClass.UserYear & Environment.NewLine &
                       Environment.NewLine & GetExceptionDetail(ex))
            Catch
            End Try
        End Sub

        Private Shared Sub Append(fileName As String, entry As String)
            Dim folder As String = TELTANORGlobal.DataFolder
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, fileName), entry & Environment.NewLine & New String("-"c, 60) & Environment.NewLine)
        End Sub

    End Class

End Namespace
