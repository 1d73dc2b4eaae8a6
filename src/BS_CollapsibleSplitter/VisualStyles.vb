' Lists the five drawing styles a collapsible splitter can take.
Namespace BS_CollapsibleSplitter
	Public Enum VisualStyles
		Mozilla
		XP
		Win9x
		DoubleDots
		Lines
	End Enum
End Namespace
