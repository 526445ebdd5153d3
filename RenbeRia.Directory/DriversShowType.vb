''' <summary>
''' Selects between listing all logical drivers and only currently connected ones.
''' </summary>
<System.ComponentModel.Description("Type of showing drivers")> _
Public Enum DriversShowType

	AllLogicalDrivers

	CurrentConnectDriversOnly

End Enum
