' Names a splitter's two resting states and the two transitional states between them.
Namespace BS_CollapsibleSplitter
	Public Enum SplitterState
		Collapsed
		Expanding
		Expanded
		Collapsing
	End Enum
End Namespace
