' Option sets for overwrite handling and for copy, move or simulation runs.
Namespace Core
Public Class Enumerations
	Public Enum OverwriteRule
		Rename = 0
		Ignore = 1
		Overwrite = 2
	End Enum

	Public Enum CopyMode
		Copy = 0
		Move = 1
		Simulation = 2
	End Enum
End Class
End Namespace
