''' <summary>
''' Two fund modes: SingleFund (value 0, the default for unset variables) and CrossFund (value 1).
''' </summary>
Public Enum FundModes
	SingleFund
	CrossFund
End Enum
