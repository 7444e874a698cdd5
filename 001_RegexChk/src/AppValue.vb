''' <summary>
''' Holds the data version as a constant, read through the type name.
''' </summary>
Public Structure AppValue

	Private dummy As String

	' *** Constant field ***
	Public Const DataVersion As String = "1.0"

End Structure
