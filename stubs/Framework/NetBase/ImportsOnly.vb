' Stand-in (not the real product) for framework namespaces that the project only imports and uses
' nothing from; each holds one small marker type so that its Imports statement resolves.

Namespace TELTANORSystem.TELTANORNetBase
    ''' <summary>Imported as TELTANORSystem.TELTANORNetBase.clsStrings; nothing in it is used.</summary>
    Public NotInheritable Class clsStrings
        Private Sub New()
        End Sub
        Public Const Empty As String = ""
    End Class
End Namespace

Namespace TELTANORNetDatabases
    ''' <summary>Imported as TELTANORNetDatabases.clsDataAccess; nothing in it is used.</summary>
    Public NotInheritable Class clsDataAccess
        Private Sub New()
        End Sub
        Public Const Empty As String = ""
    End Class
End Namespace

Namespace TELTANOR.ClassEnhancements
    Public NotInheritable Class ClassEnhancementsMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORNetShared
    Public NotInheritable Class NetSharedMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORNetShared.ObjectMappers
    Public NotInheritable Class ObjectMappersMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.WCFServices.Wrappers.DataContractObjects
    Public NotInheritable Class DataContractObjectsMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.Security
    Public NotInheritable Class SecurityMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.generic
    Public NotInheritable Class GenericMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORGenericTemplates
    Public NotInheritable Class GenericTemplatesMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.GUI
    Public NotInheritable Class GUIMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.GUI.ACommonStrings
    Public NotInheritable Class ACommonStringsMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.GUI.DevExpress
    Public NotInheritable Class DevExpressMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.ControlCenter
    Public NotInheritable Class ControlCenterMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.TELTANORCommunication
    Public NotInheritable Class CommunicationMarker
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace TELTANORSystem.ConstantsAndStructures.DataTypes
    Public NotInheritable Class DataTypesMarker
        Private Sub New()
        End Sub
    End Class
End Namespace
