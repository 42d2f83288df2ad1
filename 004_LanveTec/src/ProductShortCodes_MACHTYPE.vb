Partial Public Class ProductShortCodes
	''' <summary>
	''' No explicit values: MT_NONE is 0 and each later member is one more, so inserting a member
	''' shifts the numbers after it.
	''' </summary>
	Public Enum MACHTYPE_DEF
		MT_NONE
		Cis
		Cis32
		MT_COOL
		Ext
		Cvs
		CvsTs01
		Cit
		Cvt
		Cfs
		Cft
		CvtKp
		Hbu
		Hpe
		SielCup2
		Hsm
	End Enum

End Class
