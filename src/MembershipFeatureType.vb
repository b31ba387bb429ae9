''' <summary>
''' Membership feature variants, with None as the default value 0.
''' </summary>
Public Enum MembershipFeatureType
    None
    ForTelralix
    ForLantaTra
End Enum
