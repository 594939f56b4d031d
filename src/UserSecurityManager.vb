' Reads fixed-width flag strings for the signed-in user through
' TELTANORClass.ProcessRequestForUSERSEC and turns single characters at set positions into shared
' Boolean, Integer and String settings. Each nested class fetches its strings once, in its shared
' constructor, on first use of any of its members, then parses them into private shared fields
' that read-only properties expose; the values do not change for the rest of the process. Two of
' the classes first read fund codes from a program option record and append them to their request
' IDs. USERSEC_ATTACH instead caches one string per requested type, on demand, inside a structure
' instance.
Option Strict On
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Acts only as a container; every nested class has a private constructor, so callers use the
''' shared members directly and never create instances.
''' </summary>
Public NotInheritable Class UserSecurityManager
    ''' <summary>
    ''' Settings from the "ATUPDT" string, plus a gate from the "ATUPDTTM" string that can switch
    ''' off five of the approval flags after parsing.
    ''' </summary>
    Public Class USERSEC_ATUPDT
        Private Const holdID As String = "ATUPDT"
        Private Shared holdBuffer As String = Nothing
        Private Const holdID2 As String = "ATUPDTTM"
        Private Shared holdBuffer2 As String = Nothing
        Private Shared holdAccess As Boolean = True
        Private Shared holdMutliDist As Boolean = False
        ''' <summary>
        ''' The defaults matter because FromString only flips flags away from these values; a blank
        ''' response leaves them exactly as declared here.
        ''' </summary>
        Private Shared holdJournalApp As Boolean = True
        Private Shared holdCashDepApp As Boolean = True
        Private Shared holdCashTransTF As Boolean = True
        Private Shared holdBudgetTrans As Boolean = True
        Private Shared holdCashTransTV As Boolean = False
        Private Shared holdPayrollSingle As Boolean = False
        Private Shared holdPayrollCross As Boolean = False
        Private Sub New()
        End Sub
        ''' <summary>
        ''' FromString must run before the ATUPDTTM check: position 7 can set holdCashTransTV to
        ''' True, and only running the override afterwards guarantees it ends up False when the gate
        ''' is not "Y".
        ''' </summary>
        Shared Sub New()
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID, 1, 70).PadRight(60)
            FromString(holdBuffer)
            ' The second response is used only for its first character and is not exposed by any
            ' property.
            holdBuffer2 = TELTANORClass.ProcessRequestForUSERSEC(holdID2, 1, 70).PadRight(60)
            ' Any first character other than "Y", including a blank, forces all five flags off.
            ' The two payroll flags are not part of this override.
            If Not Mid(holdBuffer2, 1, 1) = "Y" Then
                holdJournalApp = False
                holdCashDepApp = False
                holdCashTransTF = False
                holdBudgetTrans = False
                holdCashTransTV = False
            End If
        End Sub
        ''' <summary>
        ''' Positions 1 to 6 can only turn a default-True flag off, except position 2, which turns
        ''' multi-district on with "1". Positions 7 to 9 can only turn a default-False flag on with
        ''' "Y". Unexpected characters leave the default in place.
        ''' </summary>
        Private Shared Sub FromString(ByVal str As String)
            ' The input was padded to 60 characters, so Trim yields an empty string only when the
            ' response was blank. In that case every flag keeps its declared default.
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    If Mid(str, 1, 1) = "N" Then
                        holdAccess = False
                    End If
                    If Mid(str, 2, 1) = "1" Then
                        holdMutliDist = True
                    End If
                    If Mid(str, 3, 1) = "N" Then
                        holdJournalApp = False
                    End If
                    If Mid(str, 4, 1) = "N" Then
                        holdCashDepApp = False
                    End If
                    If Mid(str, 5, 1) = "N" Then
                        holdCashTransTF = False
                    End If
                    If Mid(str, 6, 1) = "N" Then
                        holdBudgetTrans = False
                    End If
                    If Mid(str, 7, 1) = "Y" Then
                        holdCashTransTV = True
                    End If
                    If Mid(str, 8, 1) = "Y" Then
                        holdPayrollSingle = True
                    End If
                    If Mid(str, 9, 1) = "Y" Then
                        holdPayrollCross = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Holds the padded ATUPDT response, at least 60 characters long. The private setter is
        ''' never called in this class.
        ''' </summary>
        Public Shared Property Buffer As String
            Get
                Return holdBuffer
            End Get
            Private Set(value As String)
                holdBuffer = value
            End Set
        End Property
        Public Shared ReadOnly Property HasMultiDistAccess As Boolean
            Get
                Return holdMutliDist
            End Get
        End Property
        Public Shared ReadOnly Property CanApproveJournal As Boolean
            Get
                Return holdJournalApp
            End Get
        End Property
        Public Shared ReadOnly Property CanApproveCashDep As Boolean
            Get
                Return holdCashDepApp
            End Get
        End Property
        Public Shared ReadOnly Property CanApproveCashTrans As Boolean
            Get
                Return holdCashTransTF
            End Get
        End Property
        Public Shared ReadOnly Property CanApproveBudgetTrans As Boolean
            Get
                Return holdBudgetTrans
            End Get
        End Property
        Public Shared ReadOnly Property CanApproveTransVouchers As Boolean
            Get
                Return holdCashTransTV
            End Get
        End Property
        Public Shared ReadOnly Property CanApprovePayrollSingleFund As Boolean
            Get
                Return holdPayrollSingle
            End Get
        End Property
        Public Shared ReadOnly Property CanApprovePayrollCrossFund As Boolean
            Get
                Return holdPayrollCross
            End Get
        End Property
        Public Shared ReadOnly Property UsersecID As String
            Get
                Return holdID
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Builds a 99-character map in which position N holds "Y" when district N is allowed. The
    ''' first 50 positions come from the "CHGDIS0" response and the next 49 from the "CHGDIS1"
    ''' response.
    ''' </summary>
    Public Class USERSEC_CHGDIS
        Private Const holdID0 As String = "CHGDIS0"
        Private Const holdID1 As String = "CHGDIS1"
        Private Shared holdBuffer As String = Nothing
        ''' <summary>
        ''' Starts empty and is padded to 99 spaces in the constructor, so the Mid statements below
        ''' have room to write into.
        ''' </summary>
        Private Shared holdAccess As String = ""
        Private Sub New()
        End Sub
        Shared Sub New()
            holdAccess = holdAccess.PadRight(99)
            ' Both responses are padded to 60, so taking 50 and 49 characters from them never runs
            ' short.
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID0, 1, 70).PadRight(60)
            ' The Mid statement replaces characters in place without changing the length, so
            ' holdAccess stays at 99 characters.
            Mid(holdAccess, 1, 50) = Mid(holdBuffer, 1, 50)
            ' holdBuffer is overwritten here, so the Buffer property afterwards returns only the
            ' CHGDIS1 response.
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID1, 1, 70).PadRight(60)
            Mid(holdAccess, 51, 49) = Mid(holdBuffer, 1, 49)
            Try
                ' The user's own district is always marked allowed. If UserDiNo does not convert
                ' to an integer, or falls outside 1 to 99, the Mid statement throws, the map is
                ' left as received, and the error is ignored.
                Mid(holdAccess, CInt(TELTANORClass.UserDiNo), 1) = "Y"
            Catch ex As Exception
            End Try
        End Sub
        Public Shared Property Buffer As String
            Get
                Return holdBuffer
            End Get
            Private Set(value As String)
                holdBuffer = value
            End Set
        End Property
        ''' <summary>
        ''' Example: District 51 reads the first character of the CHGDIS1 response. District 0 or a
        ''' negative value makes Mid throw, which returns False. District 100 and above gets an
        ''' empty string from Mid, which also returns False.
        ''' </summary>
        Public Shared ReadOnly Property HasAccess(ByVal District As Integer) As Boolean
            Get
                Try
                    If Mid(holdAccess, District, 1) = "Y" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Settings from the "PGUPDT" string. Unlike the other parsers, this FromString assigns every
    ''' Boolean explicitly on both branches, so each value depends only on its character.
    ''' </summary>
    Public Class USERSEC_PGUPDT
        Private Const holdID As String = "PGUPDT"
        Private Shared holdBuffer As String = Nothing
        Private Shared holdAccess As Boolean = True
        Private Shared holdCanProcess As Boolean = False
        Private Shared holdForceRemap As Boolean = False
        Private Shared holdDescFormat As Integer = 0
        Private Shared holdDescPlacement As Integer = 0
        Private Shared holdCode As String = "  "
        Private Shared holdIncludeCredits As Boolean = False
        Private Shared holdDisableNew As Boolean = False
        Private Shared holdDescPreset As Integer = 0
        Private Sub New()
        End Sub
        Shared Sub New()
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID, 1, 70).PadRight(60)
            FromString(holdBuffer)
        End Sub
        ''' <summary>
        ''' Layout: 1 gives access unless it is "N"; 2 gives processing when "Y"; 3 gives forced
        ''' remap when "Y"; 4 and 5 are single-digit integers; 6 and 7 hold a two-character code; 8
        ''' includes credits unless it is "N"; 9 disables new transfers when "Y"; 10 is a
        ''' single-digit integer.
        ''' </summary>
        Private Shared Sub FromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    If Mid(str, 1, 1) = "N" Then
                        holdAccess = False
                    Else
                        holdAccess = True
                    End If
                    If Mid(str, 2, 1) = "Y" Then
                        holdCanProcess = True
                    Else
                        holdCanProcess = False
                    End If
                    If Mid(str, 3, 1) = "Y" Then
                        holdForceRemap = True
                    Else
                        holdForceRemap = False
                    End If
                    ' CInt throws on a blank or a non-digit character, and the inner Try then
                    ' keeps the previous value, 0. This way one bad digit does not abort parsing
                    ' of the later positions.
                    Try
                        holdDescFormat = CInt(Mid(str, 4, 1))
                    Catch ex As Exception
                    End Try
                    Try
                        holdDescPlacement = CInt(Mid(str, 5, 1))
                    Catch ex As Exception
                    End Try
                    ' Taken as-is, spaces included. With the 60-character padding this is always
                    ' exactly two characters.
                    holdCode = Mid(str, 6, 2)
                    ' A blank position 8 counts as "include", because only an explicit "N" turns
                    ' the flag off.
                    If Mid(str, 8, 1) = "N" Then
                        holdIncludeCredits = False
                    Else
                        holdIncludeCredits = True
                    End If
                    If Mid(str, 9, 1) = "Y" Then
                        holdDisableNew = True
                    Else
                        holdDisableNew = False
                    End If
                    Try
                        holdDescPreset = CInt(Mid(str, 10, 1))
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            End If
        End Sub
        Public Shared Property Buffer As String
            Get
                Return holdBuffer
            End Get
            Private Set(value As String)
                holdBuffer = value
            End Set
        End Property
        Public Shared ReadOnly Property UsersecID As String
            Get
                Return holdID
            End Get
        End Property
        Public Shared ReadOnly Property HaveAccess As Boolean
            Get
                Return holdAccess
            End Get
        End Property
        Public Shared ReadOnly Property CanProcessBenefits As Boolean
            Get
                Return holdCanProcess
            End Get
        End Property
        Public Shared ReadOnly Property ForceRemapOfBenefits As Boolean
            Get
                Return holdForceRemap
            End Get
        End Property
        Public Shared ReadOnly Property DescriptionFormat As Integer
            Get
                Return holdDescFormat
            End Get
        End Property
        Public Shared ReadOnly Property DescriptionPlacement As Integer
            Get
                Return holdDescPlacement
            End Get
        End Property
        Public Shared ReadOnly Property Code As String
            Get
                Return holdCode
            End Get
        End Property
        Public Shared ReadOnly Property IncludeBenefitCredits As Boolean
            Get
                Return holdIncludeCredits
            End Get
        End Property
        Public Shared ReadOnly Property DisableNewTransfers As Boolean
            Get
                Return holdDisableNew
            End Get
        End Property
        Public Shared ReadOnly Property DescriptionPreset As Integer
            Get
                Return holdDescPreset
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Holds two parallel sets of flags, one for the single-fund code and one for the cross-fund
    ''' code. Each set is parsed from its own "PG02"-prefixed request whose ID ends with the fund
    ''' code.
    ''' </summary>
    Public Class USERSEC_PG02xx
        Private Const holdID As String = "PG02"
        Private Shared holdSingleFundCode As String = "  "
        Private Shared holdCrossFundCode As String = "  "
        Private Shared singleBuffer As String = Nothing
        Private Shared singleDistrict As Boolean = False
        Private Shared singleFundAlloc As Boolean = False
        Private Shared holdSingleCanTrans As Boolean = False
        Private Shared singleInspectTrans As Boolean = False
        Private Shared singleChangeTrans As Boolean = False
        Private Shared singleDeleteTrans As Boolean = False
        Private Shared singleAutoApproval As Boolean = False
        Private Shared singleDistOption As Boolean = False
        Private Shared singleBalOption As Boolean = False
        Private Shared singleAutoNum As Boolean = False
        Private Shared singleMiscFlag As Integer = 0
        Private Shared singleMiscLabel As String = "   "
        Private Shared singleMergeTrans As Boolean = False
        Private Shared singleAutoValidate As Boolean = False
        Private Shared crossBuffer As String = Nothing
        Private Shared crossDistrict As Boolean = False
        Private Shared crossFundAlloc As Boolean = False
        Private Shared holdcrossCanTrans As Boolean = False
        Private Shared crossInspectTrans As Boolean = False
        Private Shared crossChangeTrans As Boolean = False
        Private Shared crossDeleteTrans As Boolean = False
        Private Shared crossAutoApproval As Boolean = False
        Private Shared crossDistOption As Boolean = False
        Private Shared crossBalOption As Boolean = False
        Private Shared crossAutoNum As Boolean = False
        Private Shared crossMiscFlag As Integer = 0
        Private Shared crossMiscLabel As String = "   "
        Private Shared crossMergeTrans As Boolean = False
        Private Shared crossAutoValidate As Boolean = False
        Private Shared holdAccess As Boolean = True
        Private Sub New()
        End Sub
        ''' <summary>
        ''' The fund codes must be resolved before the two requests, because each request ID is
        ''' "PG02" followed by the code. Example: option data starting "0105" gives the IDs "PG0201"
        ''' and "PG0205".
        ''' </summary>
        Shared Sub New()
            Dim prgOpt As New GlobalServerCalls.ProgamOptionData
            prgOpt.District = "00"
            prgOpt.Program = "PGUPDT"
            GlobalServerCalls.GetProgamOptionRecord(prgOpt)
            ' If the option record has no records, or its data is missing, the codes keep their
            ' two-space defaults and the requests go out as "PG02" followed by two spaces.
            Try
                holdSingleFundCode = Mid(prgOpt.Records(0).Data, 1, 2)
                holdCrossFundCode = Mid(prgOpt.Records(0).Data, 3, 2)
            Catch ex As Exception
            End Try
            singleBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID & holdSingleFundCode, 1, 70).PadRight(60)
            SingleFromString(singleBuffer)
            crossBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID & holdCrossFundCode, 1, 70).PadRight(60)
            CrossFromString(crossBuffer)
        End Sub
        ''' <summary>
        ''' Position 1 is not read. Positions 2, 3 and 9 turn on with "1"; positions 4 to 8, 10, 16
        ''' and 17 turn on with "Y"; position 11 turns on with "E"; position 12 is a digit;
        ''' positions 13 to 15 form a three-character label. Flags only ever go from False to True.
        ''' </summary>
        Private Shared Sub SingleFromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    If Mid(str, 2, 1) = "1" Then
                        singleDistrict = True
                    End If
                    If Mid(str, 3, 1) = "1" Then
                        singleFundAlloc = True
                    End If
                    If Mid(str, 4, 1) = "Y" Then
                        holdSingleCanTrans = True
                    End If
                    If Mid(str, 5, 1) = "Y" Then
                        singleInspectTrans = True
                    End If
                    If Mid(str, 6, 1) = "Y" Then
                        singleChangeTrans = True
                    End If
                    If Mid(str, 7, 1) = "Y" Then
                        singleDeleteTrans = True
                    End If
                    If Mid(str, 8, 1) = "Y" Then
                        singleAutoApproval = True
                    End If
                    If Mid(str, 9, 1) = "1" Then
                        singleDistOption = True
                    End If
                    If Mid(str, 10, 1) = "Y" Then
                        singleBalOption = True
                    End If
                    If Mid(str, 11, 1) = "E" Then
                        singleAutoNum = True
                    End If
                    ' A non-digit or blank character makes CInt throw. The inner Try keeps 0 and
                    ' lets parsing continue to positions 13 to 17.
                    Try
                        singleMiscFlag = CInt(Mid(str, 12, 1))
                    Catch ex As Exception
                    End Try
                    singleMiscLabel = Mid(str, 13, 3)
                    If Mid(str, 16, 1) = "Y" Then
                        singleMergeTrans = True
                    End If
                    If Mid(str, 17, 1) = "Y" Then
                        singleAutoValidate = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Uses the same layout as SingleFromString, applied to the cross-fund response and writing
        ''' to the cross fields.
        ''' </summary>
        Private Shared Sub CrossFromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    If Mid(str, 2, 1) = "1" Then
                        crossDistrict = True
                    End If
                    If Mid(str, 3, 1) = "1" Then
                        crossFundAlloc = True
                    End If
                    If Mid(str, 4, 1) = "Y" Then
                        holdcrossCanTrans = True
                    End If
                    If Mid(str, 5, 1) = "Y" Then
                        crossInspectTrans = True
                    End If
                    If Mid(str, 6, 1) = "Y" Then
                        crossChangeTrans = True
                    End If
                    If Mid(str, 7, 1) = "Y" Then
                        crossDeleteTrans = True
                    End If
                    If Mid(str, 8, 1) = "Y" Then
                        crossAutoApproval = True
                    End If
                    If Mid(str, 9, 1) = "1" Then
                        crossDistOption = True
                    End If
                    If Mid(str, 10, 1) = "Y" Then
                        crossBalOption = True
                    End If
                    If Mid(str, 11, 1) = "E" Then
                        crossAutoNum = True
                    End If
                    Try
                        crossMiscFlag = CInt(Mid(str, 12, 1))
                    Catch ex As Exception
                    End Try
                    crossMiscLabel = Mid(str, 13, 3)
                    If Mid(str, 16, 1) = "Y" Then
                        crossMergeTrans = True
                    End If
                    If Mid(str, 17, 1) = "Y" Then
                        crossAutoValidate = True
                    End If
                Catch ex As Exception
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Only part of the parsed fields have properties. The fund-allocation, inspect, change,
        ''' distribution-option and misc fields are stored but not exposed.
        ''' </summary>
        Public Shared ReadOnly Property SingleFundCode As String
            Get
                Return holdSingleFundCode
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundCode As String
            Get
                Return holdCrossFundCode
            End Get
        End Property
        Public Shared ReadOnly Property singleAllowMultiDistrict As Boolean
            Get
                Return singleDistrict
            End Get
        End Property
        Public Shared ReadOnly Property SingleCanTrans As Boolean
            Get
                Return holdSingleCanTrans
            End Get
        End Property
        Public Shared ReadOnly Property CrossCanTrans As Boolean
            Get
                Return holdcrossCanTrans
            End Get
        End Property
        Public Shared ReadOnly Property crossAllowMultiDistrict As Boolean
            Get
                Return crossDistrict
            End Get
        End Property
        ''' <summary>
        ''' Rebuilt on each read from the same parts used for the request, so it matches the ID
        ''' actually sent.
        ''' </summary>
        Public Shared ReadOnly Property SingleFundUsersecID As String
            Get
                Return holdID & holdSingleFundCode
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundUsersecID As String
            Get
                Return holdID & holdCrossFundCode
            End Get
        End Property
        Public Shared ReadOnly Property SingleFundBuffer As String
            Get
                Return singleBuffer
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundBuffer As String
            Get
                Return crossBuffer
            End Get
        End Property
        Public Shared ReadOnly Property SingleFundAutoNumbered As Boolean
            Get
                Return singleAutoNum
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundAutoNumbered As Boolean
            Get
                Return crossAutoNum
            End Get
        End Property
        Public Shared ReadOnly Property SingleMustBalance As Boolean
            Get
                Return singleBalOption
            End Get
        End Property
        Public Shared ReadOnly Property CrossMustBalance As Boolean
            Get
                Return crossBalOption
            End Get
        End Property
        Public Shared ReadOnly Property SingleValidate As Boolean
            Get
                Return singleAutoValidate
            End Get
        End Property
        Public Shared ReadOnly Property CrossValidate As Boolean
            Get
                Return crossAutoValidate
            End Get
        End Property
        Public Shared ReadOnly Property SingleAutoApprove As Boolean
            Get
                Return singleAutoApproval
            End Get
        End Property
        Public Shared ReadOnly Property CrossAutoApprove As Boolean
            Get
                Return crossAutoApproval
            End Get
        End Property
        Public Shared ReadOnly Property SingleCanDeleteTrans As Boolean
            Get
                Return singleDeleteTrans
            End Get
        End Property
        Public Shared ReadOnly Property CrossCanDeleteTrans As Boolean
            Get
                Return crossDeleteTrans
            End Get
        End Property
        Public Shared ReadOnly Property SingleCanMergeTransactions As Boolean
            Get
                Return singleMergeTrans
            End Get
        End Property
        Public Shared ReadOnly Property CrossCanMergeTransactions As Boolean
            Get
                Return crossMergeTrans
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Derives a three-state mode for the single-fund and cross-fund codes from the first character
    ''' of two "GLNOTE"-prefixed responses. The codes are resolved the same way as in
    ''' USERSEC_PG02xx.
    ''' </summary>
    Public Class USERSEC_GLNOTExx
        Private Const holdID As String = "GLNOTE"
        Private Shared holdSingleFundCode As String = "  "
        Private Shared holdCrossFundCode As String = "  "
        Private Shared singleBuffer As String = Nothing
        ''' <summary>
        ''' Stays Disabled when the response is blank, because the parsers then assign nothing.
        ''' </summary>
        Private Shared singleMode As Note_Mode = Note_Mode.Disabled
        Private Shared crossBuffer As String = Nothing
        Private Shared crossMode As Note_Mode = Note_Mode.Disabled
        Private Shared holdAccess As Boolean = True
        Public Enum Note_Mode
            Disabled
            ViewOnly
            Enabled
        End Enum
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Reads the same program option record as USERSEC_PG02xx, so both classes work with
        ''' identical fund codes. If the read fails, both codes stay two spaces.
        ''' </summary>
        Shared Sub New()
            Dim prgOpt As New GlobalServerCalls.ProgamOptionData
            prgOpt.District = "00"
            prgOpt.Program = "PGUPDT"
            GlobalServerCalls.GetProgamOptionRecord(prgOpt)
            Try
                holdSingleFundCode = Mid(prgOpt.Records(0).Data, 1, 2)
                holdCrossFundCode = Mid(prgOpt.Records(0).Data, 3, 2)
            Catch ex As Exception
            End Try
            singleBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID & holdSingleFundCode, 1, 70).PadRight(60)
            SingleFromString(singleBuffer)
            crossBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID & holdCrossFundCode, 1, 70).PadRight(60)
            CrossFromString(crossBuffer)
        End Sub
        ''' <summary>
        ''' "1" maps to ViewOnly, "2" or "3" to Enabled, and anything else to Disabled. Substring(0,
        ''' 1) cannot fail here because the buffer was padded to 60 characters.
        ''' </summary>
        Private Shared Sub SingleFromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                If str.Substring(0, 1) = "1" Then
                    singleMode = Note_Mode.ViewOnly
                ElseIf str.Substring(0, 1) = "2" Or str.Substring(0, 1) = "3" Then
                    singleMode = Note_Mode.Enabled
                Else
                    singleMode = Note_Mode.Disabled
                End If
            End If
        End Sub
        Private Shared Sub CrossFromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                If str.Substring(0, 1) = "1" Then
                    crossMode = Note_Mode.ViewOnly
                ElseIf str.Substring(0, 1) = "2" Or str.Substring(0, 1) = "3" Then
                    crossMode = Note_Mode.Enabled
                Else
                    crossMode = Note_Mode.Disabled
                End If
            End If
        End Sub
        Public Shared ReadOnly Property SingleFundCode As String
            Get
                Return holdSingleFundCode
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundCode As String
            Get
                Return holdCrossFundCode
            End Get
        End Property
        Public Shared ReadOnly Property SingleFundUsersecID As String
            Get
                Return holdID & holdSingleFundCode
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundUsersecID As String
            Get
                Return holdID & holdCrossFundCode
            End Get
        End Property
        Public Shared ReadOnly Property SingleFundBuffer As String
            Get
                Return singleBuffer
            End Get
        End Property
        Public Shared ReadOnly Property CrossFundBuffer As String
            Get
                Return crossBuffer
            End Get
        End Property
        Public Shared ReadOnly Property SingleNoteMode As Note_Mode
            Get
                Return singleMode
            End Get
        End Property
        Public Shared ReadOnly Property CrossNoteMode As Note_Mode
            Get
                Return crossMode
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Parses the "TPRQST" string. Position 2 is read as a single digit and exposed as
    ''' DistrictAccess.
    ''' </summary>
    Public Class USERSEC_TPRQST
        Private Const holdID As String = "TPRQST"
        Private Shared holdBuffer As String = Nothing
        Private Shared holdAccess As Boolean = False
        Private Shared holdDistrict As Integer = 0
        Private Sub New()
        End Sub
        Shared Sub New()
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID, 1, 70).PadRight(60)
            FromString(holdBuffer)
        End Sub
        Private Shared Sub FromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                Try
                    If Mid(str, 1, 1) = "Y" Then
                        holdAccess = False
                    End If
                    ' A blank or non-digit character leaves DistrictAccess at 0.
                    Try
                        holdDistrict = CInt(Mid(str, 2, 1))
                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                End Try
            End If
        End Sub
        Public Shared Property Buffer As String
            Get
                Return holdBuffer
            End Get
            Private Set(value As String)
                holdBuffer = value
            End Set
        End Property
        Public Shared ReadOnly Property UsersecID As String
            Get
                Return holdID
            End Get
        End Property
        Public Shared ReadOnly Property DistrictAccess As Integer
            Get
                Return holdDistrict
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Fetches the "GETEMX" string. Its only parsed value is a single character, taken live from
    ''' the buffer by Byte11.
    ''' </summary>
    Public Class USERSEC_GETEMX
        Private Const holdID As String = "GETEMX"
        Private Shared holdBuffer As String = Nothing
        Private Shared holdDistrict As Integer = 0
        Private Sub New()
        End Sub
        Shared Sub New()
            holdBuffer = TELTANORClass.ProcessRequestForUSERSEC(holdID, 1, 70).PadRight(60)
            FromString(holdBuffer)
        End Sub
        Private Shared Sub FromString(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
            End If
        End Sub
        Public Shared Property Buffer As String
            Get
                Return holdBuffer
            End Get
            Private Set(value As String)
                holdBuffer = value
            End Set
        End Property
        Public Shared ReadOnly Property UsersecID As String
            Get
                Return holdID
            End Get
        End Property
        ''' <summary>
        ''' Returns character 11 of the padded response. Because of the padding to 60, this is a
        ''' space when the response was shorter than 11 characters, never an empty string.
        ''' </summary>
        Public Shared ReadOnly Property Byte11 As String
            Get
                Return Mid(holdBuffer, 11, 1)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Per-instance cache of "ATTCH"-prefixed responses keyed by type. _Type holds the keys,
    ''' _TypeBuffer holds the responses at matching indexes, and _CurrentIDIdx points at the entry
    ''' for the last type requested. As a structure, copies of an instance carry their own cache.
    ''' </summary>
    Friend Structure USERSEC_ATTACH
        Private _Type() As String
        Private _TypeBuffer() As String
        Private _CurrentIDIdx As Integer
        ''' <summary>
        ''' Resets _CurrentIDIdx, then either finds the type in the cache or fetches it and appends
        ''' it. Every public member calls this first and then reads through _CurrentIDIdx, so the
        ''' index is valid only until the next call.
        ''' </summary>
        Private Sub Setup(ByVal thetype As String)
            _CurrentIDIdx = -1
            If _Type Is Nothing Then
                ReDim _Type(0)
                ReDim _TypeBuffer(0)
                ' Padded to 72 characters, so callers can take Substring(0, 1) safely.
                Dim newtempstring As String = TELTANORClass.ProcessRequestForUSERSEC("ATTCH" & thetype, 1, 70).PadRight(72)
                _Type(_Type.GetUpperBound(0)) = thetype
                _TypeBuffer(_Type.GetUpperBound(0)) = newtempstring
                _CurrentIDIdx = _Type.GetUpperBound(0)
            Else
                ' Linear search over the cached types. The comparison is exact, so types that
                ' differ only in case or spacing get separate requests.
                For I As Integer = 0 To _Type.GetUpperBound(0)
                    If _Type(I) = thetype Then
                        _CurrentIDIdx = I
                        Exit For
                    End If
                Next
                ' Still -1 means a cache miss: the server is asked only for types not seen before
                ' on this instance.
                If _CurrentIDIdx = -1 Then
                    Dim newtempstring As String = TELTANORClass.ProcessRequestForUSERSEC("ATTCH" & thetype, 1, 70).PadRight(72)
                    ReDim Preserve _Type(_Type.GetUpperBound(0) + 1)
                    ReDim Preserve _TypeBuffer(_Type.GetUpperBound(0) + 1)
                    _Type(_Type.GetUpperBound(0)) = thetype
                    _TypeBuffer(_Type.GetUpperBound(0)) = newtempstring
                    _CurrentIDIdx = _Type.GetUpperBound(0)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns the cached padded response for the type, or an empty string if fetching or
        ''' caching throws.
        ''' </summary>
        Friend Function GetUsersec(ByVal thetype As String) As String
            Dim RetVal As String = ""
            Try
                Setup(thetype)
                If _CurrentIDIdx > -1 Then
                    RetVal = _TypeBuffer(_CurrentIDIdx)
                End If
            Catch ex As Exception
            End Try
            Return RetVal
        End Function
        ''' <summary>
        ''' True only when the proxy's ServerDataType equals "QDBI" and the type's first character
        ''' is "1" or "2". Any exception yields False.
        ''' </summary>
        Friend ReadOnly Property AttachmentsEnabled(ByVal thetype As String) As Boolean
            Get
                Try
                    If EntryPoint.HRSocketProxy.ServerDataType <> "QDBI" Then
                        Return False
                    End If
                    Setup(thetype)
                    If _CurrentIDIdx > -1 Then
                        ' Example: a response starting "2" gives True here and False from
                        ' ViewOnly. One starting "1" gives True from both.
                        Return (_TypeBuffer(_CurrentIDIdx).Substring(0, 1) = "1" Or _TypeBuffer(_CurrentIDIdx).Substring(0, 1) = "2")
                    Else
                        Return False
                    End If
                Catch ex As Exception

                End Try
                Return False
            End Get
        End Property
        ''' <summary>
        ''' True unless the first character is exactly "2", so a blank or "0" response also counts
        ''' as view-only.
        ''' </summary>
        Friend ReadOnly Property ViewOnly(ByVal thetype As String) As Boolean
            Get
                Try
                    Setup(thetype)
                    If _CurrentIDIdx > -1 Then
                        Return (Not _TypeBuffer(_CurrentIDIdx).Substring(0, 1) = "2")
                    Else
                        Return False
                    End If
                Catch ex As Exception
                    ' On failure this property reports view-only, while AttachmentsEnabled reports
                    ' disabled for the same failure.
                    Return True
                End Try
            End Get
        End Property
    End Structure

End Class
