' Stand-in (not the real product) for the Module
' TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures: server task and command
' descriptions, phone numbers and the application's current fiscal-year dates.

Namespace TELTANORSystem.ConstantsAndStructures

    Public Module TELTANORDataStructures

        ''' <summary>Which server application, module and task a command is for.</summary>
        Public Structure ServerTaskInfo
            Public Task_App As String
            Public Task_Module As String
            Public Task_Task As String

            Public Sub New(app As String, modl As String, task As String)
                Task_App = app
                Task_Module = modl
                Task_Task = task
            End Sub
        End Structure

        ''' <summary>One command for a server; the long form carries a record stream (file, record
        ''' name, record size and count).</summary>
        Public Structure ServerCommandInfo
            Public TaskInfo As ServerTaskInfo
            Public Cmd As String
            Public Opt As String
            Public SubOpt As String
            Public Flag As String
            Public Data As String
            Public FileName As String
            Public RecordName As String
            Public RecordSize As Integer
            Public RecordCount As Integer

            Public Sub New(taskInfo As ServerTaskInfo, cmd As String, opt As String, subOpt As String, flag As String, data As String)
                Me.TaskInfo = taskInfo
                Me.Cmd = cmd : Me.Opt = opt : Me.SubOpt = subOpt : Me.Flag = flag : Me.Data = data
            End Sub

            Public Sub New(taskInfo As ServerTaskInfo, cmd As String, opt As String, subOpt As String, flag As String, data As String,
                           fileName As String, recordName As String, recordSize As Integer, recordCount As Integer)
                Me.New(taskInfo, cmd, opt, subOpt, flag, data)
                Me.FileName = fileName : Me.RecordName = recordName
                Me.RecordSize = recordSize : Me.RecordCount = recordCount
            End Sub
        End Structure

        Public Structure PHONENUMBER
            Public AreaCode As String
            Public Number As String
            Public Extension As String

            ''' <summary>"(555) 123-4567 x12", leaving out the parts that are blank.</summary>
            Public Overrides Function ToString() As String
                Dim area As String = If(AreaCode, "").Trim()
                Dim num As String = If(Number, "").Trim()
                Dim ext As String = If(Extension, "").Trim()
                If num.Length = 7 AndAlso num.All(AddressOf Char.IsDigit) Then num = num.Substring(0, 3) & "-" & num.Substring(3)
                Dim text As String = If(area = "", "", "(" & area & ") ") & num
                If ext <> "" Then text &= " x" & ext
                Return text.Trim()
            End Function
        End Structure

        Public Structure PHONEINFO
            Public Number As PHONENUMBER
        End Structure

        ''' <summary>The application date and the current fiscal year's number and dates.</summary>
        Public Structure APP_DATE_CURFY
            Public fy_no As Integer
            Public fy_date_beg As Date
            Public fy_date_end As Date
            Public App_date As Date
        End Structure

        Public APPDateCurFY As APP_DATE_CURFY

    End Module

End Namespace
