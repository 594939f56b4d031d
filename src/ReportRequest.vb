' Builds report requests from command-line arguments and defines request equality by report name
' alone. Parse joins the arguments, splits them into comma-separated key=value pieces through
' SplitKeyValueParts and copies the recognised keys onto a new instance. It then takes RepName
' from the global command-line dictionary. Equals and the = and <> operators compare only RepName,
' which is how ReportLauncher decides that a report already has an open form.
Imports TELTANORSystem.TELTANORNetBase

Public Class ReportRequest
    Implements System.IEquatable(Of ReportRequest)

#Region " Public Static Methods "

    ''' <summary>
    ''' Returns Nothing for a missing or empty array. Example: {"input-file=TP0100,", "desc=Pay",
    ''' "run"} joins to "input-file=TP0100, desc=Pay run", giving InputFile "TP0100" and
    ''' RepDescription "Pay run"; a piece without '=' has a Nothing key and matches no field.
    ''' </summary>
    Public Shared Function Parse(parms() As String) As ReportRequest

        If (parms Is Nothing) Then
            Return Nothing
        End If

        If (parms.Length <= 0) Then
            Return Nothing
        End If

        Dim sRet As New ReportRequest With {
            .IsExternal = True,
            .RawCommandLine = parms
        }

        For Each arg As String In Split(Join(parms, " "), ",")

            If arg Is Nothing Then Continue For

            Dim keyVal As String() = SplitKeyValueParts(arg)

            If (keyVal Is Nothing) Then
                Continue For
            End If

            ' Keys are compared exactly, so only desc accepts an upper-case form; other keys
            ' written in another case are ignored.
            If keyVal(0) = "input-file" Then

                sRet.InputFile = keyVal(1)

            ElseIf keyVal(0) = "source" Then

                sRet.Source = keyVal(1)

            ElseIf keyVal(0) = "group" Then

                sRet.Group = keyVal(1)

            ElseIf keyVal(0) = "modid" Then

                sRet.ModID = keyVal(1)

            ElseIf (keyVal(0) = "desc") Or (keyVal(0) = "DESC") Then

                sRet.RepDescription = keyVal(1)

            End If

        Next

        ' RepName comes from the global command-line dictionary, not from the parsed InputFile,
        ' and is upper-cased; any exception leaves RepName Nothing, which GetReportForm turns into
        ' no form.
        Try
            sRet.RepName = (TELTANORGlobal.CmdLineDictionary.Item("input-file")).ToUpper
        Catch ex As Exception

        End Try

        Return sRet

    End Function

    ''' <summary>
    ''' Returns Nothing for a blank string, else a two-element array of trimmed key and trimmed
    ''' value. Splitting on '=' keeps only the text between the first and second '=', e.g. "a = b=c"
    ''' gives "a" and "b".
    ''' </summary>
    Private Shared Function SplitKeyValueParts(str As String) As String()

        If String.IsNullOrEmpty(Trim(str)) Then Return Nothing
        Dim sKey As String = Nothing
        Dim sVal As String = Nothing

        If str.Contains("=") Then

            Dim parts As String() = Split(str, "=")

            sKey = Trim(parts(0))
            sVal = parts(1)
            Try
                sVal.Replace(",", Space(1))
            Catch ex As Exception

            End Try
            sVal = Trim(sVal)
        Else
            sKey = Nothing
            sVal = Trim(str)
            Try
                sVal.Replace(",", Space(1))
            Catch ex As Exception

            End Try
            sVal = Trim(sVal)
        End If

        Return New String() {sKey, sVal}

    End Function

#End Region

#Region " Public Static Properties "

    ''' <summary>
    ''' Counts constructed instances; the constructor adds one and the shared setter is private.
    ''' </summary>
    Private Shared _instanceCount As Integer

    Public Shared Property InstanceCount As Integer
        Get
            Return _instanceCount
        End Get
        Private Set(value As Integer)
            _instanceCount = value
        End Set
    End Property

#End Region

#Region " Private Members "

    Private holdCaller As Object
    Private holdIsExternal As Boolean
    Private holdRawCommandLine As String()
    Private holdInputFile As String
    Private holdSource As String
    Private holdGroup As String
    Private holdModID As String
    Private holdRepName As String
    Private holdRepDescription As String

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Group and ModID start at fixed defaults, which Parse keeps unless the group or modid keys
    ''' are present.
    ''' </summary>
    Sub New()

        holdRawCommandLine = Nothing
        holdInputFile = Nothing
        holdSource = Nothing
        holdGroup = "jobwar"
        holdModID = "PYXFR"
        holdRepName = Nothing
        holdRepDescription = Nothing

        ReportRequest.InstanceCount = ReportRequest.InstanceCount + 1

    End Sub

#End Region

#Region " Public Properties "

    Public Property Caller As Object
        Get
            Return holdCaller
        End Get
        Set(value As Object)
            holdCaller = value
        End Set
    End Property

    Public Property Group As String
        Get
            Return holdGroup
        End Get
        Set(value As String)
            holdGroup = value
        End Set
    End Property

    Public Property InputFile As String
        Get
            Return holdInputFile
        End Get
        Set(value As String)
            holdInputFile = value
        End Set
    End Property

    Public Property IsExternal As Boolean
        Get
            Return holdIsExternal
        End Get
        Set(value As Boolean)
            holdIsExternal = value
        End Set
    End Property

    Public Property ModID As String
        Get
            Return holdModID
        End Get
        Set(value As String)
            holdModID = value
        End Set
    End Property

    Public Property RawCommandLine As String()
        Get
            Return holdRawCommandLine
        End Get
        Set(value As String())
            holdRawCommandLine = value
        End Set
    End Property

    Public Property RepDescription As String
        Get
            Return holdRepDescription
        End Get
        Set(value As String)
            holdRepDescription = value
        End Set
    End Property

    Public Property RepName As String
        Get
            Return holdRepName
        End Get
        Set(value As String)
            holdRepName = value
        End Set
    End Property

    Public Property Source As String
        Get
            Return holdSource
        End Get
        Set(value As String)
            holdSource = value
        End Set
    End Property

#End Region

#Region " Public Overrides "
    ''' <summary>
    ''' Equality depends only on RepName under VB string comparison, so two requests whose RepName
    ''' is Nothing compare equal, and all other fields are ignored.
    ''' </summary>
    Public Overloads Function Equals(other As ReportRequest) As Boolean Implements IEquatable(Of ReportRequest).Equals
        If other Is Nothing Then Return False
        Return (Me.RepName = other.RepName)
    End Function

    ''' <summary>
    ''' A Nothing left side equals only Nothing; otherwise Equals decides, and it returns False for
    ''' a Nothing right side.
    ''' </summary>
    Public Shared Operator =(a As ReportRequest, b As ReportRequest) As Boolean
        If a Is Nothing Then Return b Is Nothing
        Return a.Equals(b)
    End Operator

    Public Shared Operator <>(a As ReportRequest, b As ReportRequest) As Boolean
        Return Not (a = b)
    End Operator

#End Region

End Class
