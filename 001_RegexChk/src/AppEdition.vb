''' <summary>
''' Groups the three edition names as string constants, which are read through the type name without
''' creating an instance.
''' </summary>
Public Structure AppEdition

	Private dummy As String

	' *** Constant field ***
	Public Const LightEdition As String = "Light Edition"
	Public Const StandardEdition As String = "Standard Edition"
	Public Const ProfessionalEdition As String = "Professional Edition"

End Structure
