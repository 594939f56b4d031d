' Starts the payroll transfer client: it installs global exception prompts, reads command-line or
' resource connection values, and opens one primary and two additional server sockets. Startup
' runs in a fixed order. The primary socket must exist before GetAppDates asks the server for
' fiscal-year dates, and the master-file and settings requests are sent before main waits for
' their replies. Each wait is a loop that calls Application.DoEvents until a module flag is set by
' a callback, so replies are handled on the startup thread. Once both replies are in, the main
' form runs unless an external report request was handled instead.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ControlCenter
Imports TELTANORSystem.GUI.DevExpress
Imports TELTANORSystem.TELTANORCommunication

Module EntryPoint

    '-------------------General Variables---------------------
    Friend DistrictRecord As New DistrictRecords()
    ''' <summary>
    ''' Set True by GetAppDates before it sends its request and cleared by ProcessMiscUtilities when
    ''' the reply arrives; GetAppDates spins while it is True.
    ''' </summary>
    Friend IsProcessing As Boolean = False
    Friend GlobalSecurityFlag As String
    ''' <summary>
    ''' Set by XDSCB_DoneGettingSettings; main waits on it after requesting settings.
    ''' </summary>
    Public SettingsReceived As Boolean = False
    ''' <summary>
    ''' Set by XDSCB_DoneGettingMF only after DistrictRecord holds the district table, so main does
    ''' not continue before that data is in place.
    ''' </summary>
    Private masterfilesReceived As Boolean = False
    Friend TELTANORStartup As New TELTANORStartup()
    Friend MainForm As frmMain
    Friend HoldRecords() As String

    'XDS Callback
    Friend WithEvents XDSCB As New MyXDSCallBack()

    'QSS Server Task info
    Friend GLSocketProxy As TELTANORSocketProxy
    ''' <summary>
    ''' Shared by GetAppDates and main, which switch its module between "GLD" and "PAYXFR"; any
    ''' request sent through GLSocketProxy carries whichever module is current.
    ''' </summary>
    Friend GLTaskInformation As ServerTaskInfo
    Friend WithEvents GLSCB As New MySocketCallBack()
    Friend WithEvents GLSTCB As New MyServerTimerCallBack()
    Friend WithEvents GLSSCB As New MyServerStatusCallBack()
    ''' <summary>
    ''' HR and RF sockets each get their own callback set, so their events reach the HRSCB_ and
    ''' RFSCB_ handlers rather than the primary socket's handlers.
    ''' </summary>
    Friend HRSocketProxy As TELTANORSocketProxy
    Friend HRTaskInformation As ServerTaskInfo
    Friend WithEvents HRSCB As New MySocketCallBack()
    Friend WithEvents HRSTCB As New MyServerTimerCallBack()
    Friend WithEvents HRSSCB As New MyServerStatusCallBack()
    Friend RFSocketProxy As TELTANORSocketProxy
    Friend RFTaskInformation As ServerTaskInfo
    Friend WithEvents RFSCB As New MySocketCallBack()
    Friend WithEvents RFSTCB As New MyServerTimerCallBack()
    Friend WithEvents RFSSCB As New MyServerStatusCallBack()

    ''' <summary>
    ''' Catches exceptions from any thread through the AppDomain event. It logs first, then offers
    ''' to send the report and show details, and finally offers to end the process with End. Any
    ''' error raised inside the handler is swallowed, so it cannot start a second round of prompts.
    ''' </summary>
    Private Sub QSSUnhandledExceptionHandler(sender As Object, e As UnhandledExceptionEventArgs)
        Try
            Dim exception As Exception = e.ExceptionObject
            Dim strMessage = TELTANORExceptionManager.GetExceptionDetail(exception)
            Dim strDescription As String

            strDescription = "An exception has occurred in the program. " &
                             vbCrLf & vbCrLf &
                             "Would you like to let Example Software know about this?" &
                             vbCrLf & vbCrLf

            TELTANORExceptionManager.LogException(exception, False)
            If MsgBox(strDescription, MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(exception)
                If MsgBox("Would you like to see the exception information?",
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbCrLf & vbCrLf & strMessage & vbCrLf, MsgBoxStyle.Information)
                End If
            End If
            If MsgBox("Would you like to close the program? (Recommended)",
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                End
            End If
        Catch tryException As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same prompts as the AppDomain handler, but for exceptions raised on the Windows Forms UI
    ''' thread; answering Yes to the last prompt ends the process at once.
    ''' </summary>
    Private Sub QSSThreadExceptionHandler(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Try
            Dim exception As Exception = e.Exception
            Dim strMessage = TELTANORExceptionManager.GetExceptionDetail(exception)
            Dim strDescription As String

            strDescription = "An exception has occurred in the program. " &
                             vbCrLf & vbCrLf &
                             "Would you like to let Example Software know about this?" &
                             vbCrLf & vbCrLf

            TELTANORExceptionManager.LogException(exception, False)
            If MsgBox(strDescription, MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                TELTANORExceptionManager.EmailException(exception)
                If MsgBox("Would you like to see the exception information?",
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbCrLf & vbCrLf & strMessage & vbCrLf, MsgBoxStyle.Information)
                End If
            End If
            If MsgBox("Would you like to close the program? (Recommended)",
                          MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                End
            End If
        Catch tryException As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Progress percentages rise from 0 to 95 as each stage finishes; every wait loop in this
    ''' method has no timeout and ends only when its callback sets the flag.
    ''' </summary>
    Public Sub main(ByVal cmdArgs() As String)

        UpdateProgressIcon(GetTELTANORIcon("icoPAYROLL24"))
        ShowProgress(ApplicationFriendlyName, "Adding error handling..", 0, True, False, 0)
        ' Add the event handlers for handling unhandled and UI thread exceptions.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf QSSUnhandledExceptionHandler
        ' Both handlers are attached before anything else runs, so later startup failures still
        ' reach the prompts.
        AddHandler Application.ThreadException, AddressOf QSSThreadExceptionHandler

        ShowProgress(ApplicationFriendlyName, "Parse command line..", 5, True, False, 0)
        If cmdArgs.Length > 0 Then
            ' Arguments are rejoined with spaces and parsed as one string; if parsing fails,
            ' CmdLineDictionary keeps whatever it already held.
            If (ParseCmdLineString(Join(cmdArgs, " "))) Then
                CmdLineDictionary = (TELTANORSystem.TELTANORNetBase.TELTANORCommandLineParser.GetCmdLineKeyPairs)
            End If
        Else
            ' With no arguments, PORT and SID come from string resources; SetupHRSocket and
            ' SetupRFSocket later read "PORT" from this dictionary.
            CmdLineDictionary.Add("PORT", GetTELTANORStringRes("PORT"))
            CmdLineDictionary.Add("SID", GetTELTANORStringRes("SID"))
        End If

        ShowProgress(ApplicationFriendlyName, "Register delegates..", 10, True, False, 0)
        RegisterSocketCallBack(GLSCB)
        RegisterXDSCallBack(XDSCB)
        RegisterServerTimerCallBack(GLSTCB)
        RegisterClientServerStatusCallBack(GLSSCB)

        ShowProgress(ApplicationFriendlyName, "Setting up global application information..", 15, True, False, 0)
        ' Progress messages before this line are shown under the name held before this assignment.
        ApplicationFriendlyName = "Payroll Transfers"
        ShowProgress(ApplicationFriendlyName, "Starting up application..", 20, True, False, 0)
        TELTANORSystem.TELTANORNetBase.TELTANORStartup.TELTANORStartUp(False, 9, -1)

        ShowProgress(ApplicationFriendlyName, "Settinging up application..", 25, True, False, 0)
        TELTANORSystem.TELTANORNetBase.TELTANORStartup.SetupQCC()
        ' The status line is only added when a form is already open to show it.
        If (Application.OpenForms.Count > 0) Then AddStatus(1, "Setup communication to QSSControlCenter")

        ShowProgress(ApplicationFriendlyName, "Register main form..", 30, True, False, 0)
        ' The form is created and registered here but only displayed by Application.Run at the end
        ' of main.
        MainForm = New frmMain()
        TELTANORSystem.TELTANORNetBase.TELTANORClass.RegisterMainForm(CType(MainForm, Form))
        RegisterTerminator(CType(MainForm, ITerminator))

        ShowProgress(ApplicationFriendlyName, "Connecting to primary database..", 40, True, False, 0)
        ' The task fields are set before SetupComms, which receives them to open the primary
        ' socket.
        With GLTaskInformation
            .Task_App = "GLD"
            .Task_Module = "PAYXFR"
            .Task_Task = "GENERAL"
        End With

        TELTANORStartup.SetupComms(GLTaskInformation, "QFINANCE", "PAYXFR")
        GLSocketProxy = TELTANORSystem.TELTANORNetBase.TELTANORStartup.ClientSocket
        ' GLSocketProxy must be assigned before GetAppDates, which sends its request through it.
        GLSocketProxy.TaskInfo = GLTaskInformation

        GetAppDates()

        ShowProgress(ApplicationFriendlyName, "Connecting to secondary database..", 65, True, False, 0)
        SetupHRSocket()
        SetupRFSocket()

        ShowProgress(ApplicationFriendlyName, "Requesting Mastefiles from XDS..", 70, True, False, 0)
        ' The reply comes back through XDSCB_DoneGettingMF; main waits for it further down, after
        ' the settings reply.
        LoadMasterFiles()

        ShowProgress(ApplicationFriendlyName, "Requesting settings to XDS..", 85, True, False, 0)
        TELTANORSystem.TELTANORNetBase.TELTANORStartup.GetSettings(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName, "GLD", "LORRALIN", "GENERAL", Nothing, False, False)

        ' DoEvents lets the pending reply be dispatched to XDSCB_DoneGettingSettings, which ends
        ' this loop.
        While (Not SettingsReceived)
            Application.DoEvents()
        End While
        Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Received Settings..", 95, True, False, 0)

        frmWait.WaitMessage = "Loading main form, please wait..."
        Try
            ' Any failure showing the wait form is ignored so startup continues.
            If frmWait.Visible = False Then
                frmWait.Show()
            End If
        Catch ex As Exception
        End Try

        While (Not masterfilesReceived)
            Application.DoEvents()
        End While

        ' If the command line carries a report request that the manager handles, the program ends
        ' without ever showing the main form.
        If ExternalReportRequestManager.ProcessExternalReportRequest(cmdArgs) = False Then
            Application.Run(MainForm)
        End If
    End Sub

    Friend Sub ShowAbout()
        Try
            TELTANORSystem.GUI.GlobalDialogs.TELTANORAbout.LaunchAbout()
        Catch tryException As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pumps messages until the Boolean passed by reference becomes True, then always returns True;
    ''' passing a module flag lets another handler end the wait.
    ''' </summary>
    Friend Function ServerResponse(ByRef BooToCheckFor As Boolean) As Boolean
        While (Not BooToCheckFor)
            Application.DoEvents()
        End While
        ServerResponse = True
    End Function

    ''' <summary>
    ''' Queues the district master file, then asks for all queued files; completion is reported
    ''' through XDSCB.DoneGettingMF.
    ''' </summary>
    Private Sub LoadMasterFiles()
        QSSXDSProxy.ADDMF("GLDSYS.DISTRICT", " ")
        QSSXDSProxy.GetRequestedMF()
    End Sub

    ''' <summary>
    ''' Sends command "36" on the primary socket and blocks until ProcessMiscUtilities clears
    ''' IsProcessing. The handler is added here and removed again inside ProcessMiscUtilities, so it
    ''' serves only this one reply.
    ''' </summary>
    Friend Sub GetAppDates()
        AddHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGLServerCommands
        ' Default fiscal-year values that stay in place when the server reply has a non-zero
        ' status or a field does not parse as a date.
        APPDateCurFY.fy_no = 49
        APPDateCurFY.fy_date_beg = CDate("07/01/1901")
        APPDateCurFY.fy_date_end = CDate("06/30/1902")

        IsProcessing = True
        ' The request goes out under module "GLD"; the module is set back to "PAYXFR" once the
        ' reply has been handled.
        With GLTaskInformation
            .Task_App = "GLD"
            .Task_Module = "GLD"
            .Task_Task = "GENERAL"
        End With
        GLSocketProxy.SendCommand(GLTaskInformation, New ServerCommandInfo(GLTaskInformation, "36", "01", "00", "N", UserYear))
        While (IsProcessing)
            Application.DoEvents()
        End While
        With GLTaskInformation
            .Task_App = "GLD"
            .Task_Module = "PAYXFR"
            .Task_Task = "GENERAL"
        End With

    End Sub

    ''' <summary>
    ''' Dispatches primary-socket replies by command code; only "36" is acted on and any other code
    ''' is ignored.
    ''' </summary>
    Public Sub ProcessGLServerCommands(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Select Case MH.strCmd
            Case "36"
                ProcessMiscUtilities(MH, strInfo)
        End Select
    End Sub

    ''' <summary>
    ''' The reply is read by fixed position. Two characters give the year number, then come three
    ''' eight-character blocks laid out year, month, day, for the application date, the period start
    ''' and the period end. Each block is rearranged into month/day/year text and stored only if
    ''' IsDate accepts it. Mid positions 15, 17 and 11 are one-based and match Substring offsets 14,
    ''' 16 and 10.
    ''' </summary>
    Public Sub ProcessMiscUtilities(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String)
        RemoveHandler GLSCB.NotifyProcessCommand, AddressOf ProcessGLServerCommands
        ' A non-zero status skips all parsing, so the defaults set in GetAppDates are kept.
        If CLng(MH.strStatus) = 0 Then
            If IsNumeric(strInfo.Substring(0, 2)) Then
                APPDateCurFY.fy_no = CInt(strInfo.Substring(0, 2))
            End If
            If IsDate(strInfo.Substring(6, 2) & "/" & strInfo.Substring(8, 2) & "/" & strInfo.Substring(2, 4)) Then
                APPDateCurFY.App_date = CDate(strInfo.Substring(6, 2) & "/" & strInfo.Substring(8, 2) & "/" & strInfo.Substring(2, 4))
            End If
            If IsDate(Mid(strInfo, 15, 2) & "/" & Mid(strInfo, 17, 2) & "/" & Mid(strInfo, 11, 4)) Then
                APPDateCurFY.fy_date_beg = CDate(strInfo.Substring(14, 2) & "/" & strInfo.Substring(16, 2) & "/" & strInfo.Substring(10, 4))
            End If
            If IsDate(Mid(strInfo, 23, 2) & "/" & Mid(strInfo, 25, 2) & "/" & Mid(strInfo, 19, 4)) Then
                APPDateCurFY.fy_date_end = CDate(strInfo.Substring(22, 2) & "/" & strInfo.Substring(24, 2) & "/" & strInfo.Substring(18, 4))
            End If
        End If

        ' Cleared whatever the status, so the wait loop in GetAppDates always ends once any "36"
        ' reply arrives.
        IsProcessing = False

    End Sub

    ''' <summary>
    ''' Turns the district master file into a DataTable with No, YrNo and a DataObject column
    ''' holding each record object. It then adds an Access column marked "Y" for each district the
    ''' user may change, and finally hands the table to DistrictRecord.
    ''' </summary>
    Private Sub XDSCB_DoneGettingMF(ByVal sender As Object) Handles XDSCB.DoneGettingMF
        Dim dblStep As Integer = 1
        Dim dblCounter As Integer = 0
        Dim dblCurrentStep As Integer = 0
        Dim dblPercentValue As Integer = 0
        Dim reportRecord = New Dictionary(Of String, Object)
        reportRecord.Clear()
        ' Both No and YrNo are given as key fields with the same position and length arguments,
        ' and the remaining key slots are left empty.
        reportRecord.Add("KeyFieldsNET", SetListDisplay("No", 1, 2, "", "00", "YrNo", 1, 2, "", "00", "", 0, 0, "", "", "", 0, 0, "", ""))
        SetupMF("GLDSYS.DISTRICT", "DISTRICT2", reportRecord, "No", "No", "Yes", "YrNo", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        Dim DistDataTable As New SettingsMFDataTable
        DistDataTable.SelectionParms = reportRecord
        DistDataTable.targetObject = New GLDSYS.DISTRICT(Nothing)
        DistDataTable.ServerDataType = GLSocketProxy.ServerDataType
        DistDataTable.CreateDisplayColumn = False
        ' ReDim to upper bound 1 gives room for the two field names set next.
        ReDim DistDataTable.FieldsToBeIncluded(1)
        DistDataTable.FieldsToBeIncluded(0) = "No"
        DistDataTable.FieldsToBeIncluded(1) = "YrNo"
        DistDataTable.ReturnTheObject = True
        DistDataTable.ReturnObjectColumnName = "DataObject"
        DistDataTable.Sorted = False
        Dim DistReturnData As DataTable = ReturnMFAsDataTable(DistDataTable)

        Try
            DistReturnData.Columns.Add("Access", Type.GetType("System.String"))
            For Each dr As DataRow In DistReturnData.Rows
                Try
                    ' Rows the user has no access to keep a null Access value rather than "N"; a
                    ' row whose No cannot be converted is skipped and the loop moves on.
                    If USERSEC_CHGDIS.HasAccess(CInt(dr("No"))) = True Then
                        dr("Access") = "Y"
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        DistrictRecord.GLDistrictDataSet = DistReturnData
        dblCounter = dblCounter + dblStep
        dblPercentValue = ((dblCounter / dblStep) * 100)
        ' Set last, after the table is stored, because main continues as soon as this flag is
        ' True.
        masterfilesReceived = True
        Application.DoEvents()
    End Sub

    Private Sub XDSCB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As QSSXDSProxy.SettingsEntryNET) Handles XDSCB.DoneGettingSettings
        SettingsReceived = True
    End Sub

    ''' <summary>
    ''' Runs for every primary-socket command alongside ProcessGLServerCommands while GetAppDates
    ''' has it attached, but takes no action.
    ''' </summary>
    Private Sub GLSCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles GLSCB.NotifyProcessCommand

    End Sub

    ''' <summary>
    ''' Opens a second socket named EMPSOCKET to the server found by module name. It connects under
    ''' module "HRPPMN" and then switches the task to "HRELSX" for later requests. Any failure is
    ''' swallowed, which leaves HRSocketProxy unassigned.
    ''' </summary>
    Private Sub SetupHRSocket()
        ' Registers delegate functions to handle Socket and Server Timer messages.
        RegisterSocketCallBack(HRSCB)
        RegisterServerTimerCallBack(HRSTCB)
        RegisterClientServerStatusCallBack(HRSSCB)

        ' Retrive Server port number from module name.
        Dim lngPort As String = GetServerPortFromModuleName("QPERSONNEL", "EMPMAINT", CmdLineDictionary("PORT"))

        ' Retrive server IP address. Returns loop back IP address for single user version.
        Dim strIPAddr As String = GetServerIPFromModuleName("QPERSONNEL", "EMPMAINT", Server)
        Dim Task_App = "HRE"
        Dim Task_Module = "HRPPMN"
        Dim Task_Task = "GENERAL"
        Dim InitialTaskInfo As New ServerTaskInfo(Task_App, Task_Module, Task_Task)
        Try
            ' The proxy is built with HRSCB, so this socket's events go to the HRSCB_ handlers
            ' below.
            HRSocketProxy = TELTANORSocketProxy.GetAdditionalSocket("EMPSOCKET", InitialTaskInfo, strIPAddr, lngPort, HRSCB)
            Task_Module = "HRELSX"
            HRTaskInformation = New ServerTaskInfo(Task_App, Task_Module, Task_Task)
            HRSocketProxy.TaskInfo = HRTaskInformation
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Error reports from the HR socket are received but not acted on.
    ''' </summary>
    Private Sub HRSCB_NotifyErrorInfo(ByVal sender As System.Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As System.String) Handles HRSCB.NotifyErrorInfo

    End Sub

    ''' <summary>
    ''' HR socket commands are received but not processed.
    ''' </summary>
    Private Sub HRSCB_NotifyProcessCommand(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles HRSCB.NotifyProcessCommand

    End Sub

    ''' <summary>
    ''' Completed HR receives are received but not acted on.
    ''' </summary>
    Private Sub HRSCB_NotifyReceiveComplete(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles HRSCB.NotifyReceiveComplete

    End Sub

    ''' <summary>
    ''' HR server timeouts are received but not acted on.
    ''' </summary>
    Private Sub HRSCB_NotifyServerTimeout(ByVal sender As System.Object) Handles HRSCB.NotifyServerTimeout

    End Sub

    ''' <summary>
    ''' Opens the RFSOCKET socket like SetupHRSocket, using its own callbacks and the "QSYSTEM" and
    ''' "JOBMENU" module lookup, and ignores any failure.
    ''' </summary>
    Private Sub SetupRFSocket()
        ' Registers delegate functions to handle Socket and Server Timer messages.
        RegisterSocketCallBack(RFSCB)
        RegisterServerTimerCallBack(RFSTCB)
        RegisterClientServerStatusCallBack(RFSSCB)

        ' Retrive Server port number from module name.
        Dim lngPort As String = GetServerPortFromModuleName("QSYSTEM", "JOBMENU", CmdLineDictionary("PORT"))

        ' Retrieve server IP address. Returns loop back IP address for single user version.
        Dim strIPAddr As String = GetServerIPFromModuleName("QSYSTEM", "JOBMENU", Server)
        Dim Task_App = "QCC"
        Dim Task_module = "QJS"
        Dim Task_task = "GENERAL"

        Dim InitialTaskInfo As New ServerTaskInfo(Task_App, Task_module, Task_task)

        Try
            RFSocketProxy = TELTANORSocketProxy.GetAdditionalSocket("RFSOCKET", InitialTaskInfo, strIPAddr, lngPort, RFSCB)
            ' Module is reassigned the same "QJS" value, so the task info stored on the proxy
            ' matches the one used to connect.
            Task_module = "QJS"
            RFTaskInformation = New ServerTaskInfo(Task_App, Task_module, Task_task)
            RFSocketProxy.TaskInfo = RFTaskInformation
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Error reports from the RF socket are received but not acted on.
    ''' </summary>
    Private Sub RFSCB_NotifyErrorInfo(ByVal sender As System.Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As System.String) Handles RFSCB.NotifyErrorInfo

    End Sub

    ''' <summary>
    ''' RF socket commands are received but not processed.
    ''' </summary>
    Private Sub RFSCB_NotifyProcessCommand(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles RFSCB.NotifyProcessCommand

    End Sub

    ''' <summary>
    ''' Completed RF receives are received but not acted on.
    ''' </summary>
    Private Sub RFSCB_NotifyReceiveComplete(ByVal sender As System.Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As System.String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus) Handles RFSCB.NotifyReceiveComplete

    End Sub

    ''' <summary>
    ''' RF server timeouts are received but not acted on.
    ''' </summary>
    Private Sub RFSCB_NotifyServerTimeout(ByVal sender As System.Object) Handles RFSCB.NotifyServerTimeout

    End Sub

End Module
