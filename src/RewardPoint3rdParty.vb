''' <summary>
''' Third-party reward point providers, with None as value 0 and one provider after it.
''' </summary>
Public Enum RewardPoint3rdParty
    None
    PontaPoint
End Enum
