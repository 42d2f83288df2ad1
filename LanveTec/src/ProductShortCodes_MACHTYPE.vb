Partial Public Class HGPZKurzbezeichner
	''' <summary>
	''' No explicit values except the alias MT_CPM: MT_NONE is 0 and each later member is one
	''' more, so inserting a member shifts the numbers after it.
	''' </summary>
	Public Enum MACHTYPE_DEF
		MT_NONE
		MT_CIS
		MT_CIS_32
		MT_COOL
		MT_EXT
		MT_CVS
		MT_CVS_TS01
		MT_CIT
		MT_CVT
		MT_CFS
		MT_CFT
		MT_CVT_KP
		MT_HBU
		MT_HPE
		MT_SiCu
		MT_ESE
		MT_CPM = MT_CIS_32
		MT_CIS500 = MT_EXT
		MT_CIS350 = MT_CIS
		MT_Classe = 100
		MT_premio650
		MT_premio950
		MT_Classe_Demo
		MT_Schokodrink
		MT_Cafe_Fresh
		MT_Cafe_N
		MT_Wasser
		MT_premio350_450
		MT_Classe_NickelFree
		MT_BaristaT
	End Enum

End Class
