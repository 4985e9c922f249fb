' Stand-in for Windows' firewall COM interop library (NetFwTypeLib): only the types and members the
' installer uses. On Windows the objects come from the HNetCfg.FwPolicy2 and HNetCfg.FWRule COM
' classes; there is no firewall service here, so nothing implements these interfaces.
Namespace NetFwTypeLib

    Public Enum NET_FW_RULE_DIRECTION_
        NET_FW_RULE_DIR_IN = 1
        NET_FW_RULE_DIR_OUT = 2
    End Enum

    Public Enum NET_FW_ACTION_
        NET_FW_ACTION_BLOCK = 0
        NET_FW_ACTION_ALLOW = 1
    End Enum

    Public Enum NET_FW_IP_PROTOCOL_
        NET_FW_IP_PROTOCOL_TCP = 6
        NET_FW_IP_PROTOCOL_UDP = 17
        NET_FW_IP_PROTOCOL_ANY = 256
    End Enum

    Public Interface INetFwRule
        Property Name As String
        Property Description As String
        Property ApplicationName As String
        Property Protocol As Integer
        Property LocalPorts As String
        Property Direction As NET_FW_RULE_DIRECTION_
        Property Action As NET_FW_ACTION_
        Property Enabled As Boolean
        Property InterfaceTypes As String
    End Interface

    Public Interface INetFwRules
        Inherits IEnumerable
        Sub Add(rule As INetFwRule)
    End Interface

    Public Interface INetFwPolicy2
        ReadOnly Property Rules As INetFwRules
    End Interface

End Namespace
