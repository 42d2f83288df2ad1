' Fills fixed string tables that pair machine channel numbers with short codes, drink or function
' descriptions and an order number. There is one table set for each of several machine variants,
' plus one shared table of selection functions such as sugar, whitener, start and cup dispensers.
' Variante4303, Variante7401 and Variante8401 each fill their PZFeld and PZFeld_Kalt arrays in
' their own instance constructor, so a caller creates the variant and then reads cells by row and
' column. Nothing here searches, sorts or validates. SelectionTable is one shared array, filled
' once by the shared constructor of MachineCodeSet. Every cell is a String, including the numeric
' channel and order columns, so readers must convert those values themselves.
Option Strict Off
Option Explicit On
Partial Public Class HGPZKurzbezeichner

	Partial Public Class CvsTs01Machine

		Partial Public Class Variante4303
			'[string[0,0] PZ/Kanal; string[0,1] Langname; string[0,2] Kurzname; string[0,3] Langname Java; string[0,4] Kurzname Java,string[0,5] Reihenfolge tabellarisch auf der Varianteseite; ]
			Public Sub New()
				'Hier werden die BMH/Motor; Kanal; Kurzbezeichnungen; Bedeutungen.. untergebracht.....ACHTUNG REIHENFOLGE
				'Wichtig: Reihenfolge ist wichtig, desswegen editieren nur nach Ausdruck der PZs
				ReDim PZFeld(34, 5)
				' ReDim has just allocated 35 rows (upper bound 34) by 6 columns, and rows 0 to 34
				' are all filled below. Adding a row needs the ReDim bound raised first, or the
				' new assignment throws IndexOutOfRangeException.
				PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
				' Rows mostly come in pairs: a base code, then a code ending in g in column 1 and
				' l in column 2, with columns 3 to 5 the same. Here both rows carry order value
				' 13, so grouping by column 5 yields one group holding channels 15 and 16.
				PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
				' Row order is not channel order. Row 2 holds channel 20 and row 3 holds channel
				' 19, so walking by row index meets ESPg before ESP, whereas the other pairs put
				' the base code first.
				PZFeld(2, 0) = "20" : PZFeld(2, 1) = "ESPg" : PZFeld(2, 2) = "ESPl" : PZFeld(2, 3) = "Espresso" : PZFeld(2, 4) = "Espresso" : PZFeld(2, 5) = "37"
				PZFeld(3, 0) = "19" : PZFeld(3, 1) = "ESP" : PZFeld(3, 2) = "ESP" : PZFeld(3, 3) = "Espresso" : PZFeld(3, 4) = "Espresso" : PZFeld(3, 5) = "37"
				' Channels 17 and 18 sit in rows 4 and 5, after 19 and 20. A channel lookup has to
				' scan column 0 rather than compute a row index from the channel number.
				PZFeld(4, 0) = "17" : PZFeld(4, 1) = "CAF2" : PZFeld(4, 2) = "COF2" : PZFeld(4, 3) = "Kaffee" : PZFeld(4, 4) = "Kaffee" : PZFeld(4, 5) = "14"
				PZFeld(5, 0) = "18" : PZFeld(5, 1) = "CA2g" : PZFeld(5, 2) = "CO2l" : PZFeld(5, 3) = "Kaffee" : PZFeld(5, 4) = "Kaffee" : PZFeld(5, 5) = "14"
				PZFeld(6, 0) = "21" : PZFeld(6, 1) = "CAL" : PZFeld(6, 2) = "CAL" : PZFeld(6, 3) = "Cafe au l." : PZFeld(6, 4) = "Cafe au l." : PZFeld(6, 5) = "21"
				PZFeld(7, 0) = "22" : PZFeld(7, 1) = "CALg" : PZFeld(7, 2) = "CALl" : PZFeld(7, 3) = "Cafe au l." : PZFeld(7, 4) = "Cafe au l." : PZFeld(7, 5) = "21"
				' The three cappuccino pairs in rows 8 to 13 all carry order value 20, so six rows
				' share one column 5 value and only column 0 or the codes tell them apart.
				PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP1" : PZFeld(8, 2) = "CAP1" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
				PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP1g" : PZFeld(9, 2) = "CP1l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
				PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAP2" : PZFeld(10, 2) = "CAP2" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
				PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CP2g" : PZFeld(11, 2) = "CP2l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
				PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAP3" : PZFeld(12, 2) = "CAP3" : PZFeld(12, 3) = "Cappuccino" : PZFeld(12, 4) = "Cappuccino" : PZFeld(12, 5) = "20"
				PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CP3g" : PZFeld(13, 2) = "CP3l" : PZFeld(13, 3) = "Cappuccino" : PZFeld(13, 4) = "Cappuccino" : PZFeld(13, 5) = "20"
				' The four Esp.Choc rows share order value 39, while the code columns distinguish
				' the first pair (ESCO/EXCO) from the second (ESC2/EXC2).
				PZFeld(14, 0) = "29" : PZFeld(14, 1) = "ESCO" : PZFeld(14, 2) = "EXCO" : PZFeld(14, 3) = "Esp.Choc" : PZFeld(14, 4) = "Esp.Choc" : PZFeld(14, 5) = "39"
				PZFeld(15, 0) = "30" : PZFeld(15, 1) = "ESCg" : PZFeld(15, 2) = "EXCl" : PZFeld(15, 3) = "Esp.Choc" : PZFeld(15, 4) = "Esp.Choc" : PZFeld(15, 5) = "39"
				PZFeld(16, 0) = "31" : PZFeld(16, 1) = "ESC2" : PZFeld(16, 2) = "EXC2" : PZFeld(16, 3) = "Esp.Choc" : PZFeld(16, 4) = "Esp.Choc" : PZFeld(16, 5) = "39"
				PZFeld(17, 0) = "32" : PZFeld(17, 1) = "ES2g" : PZFeld(17, 2) = "EX2l" : PZFeld(17, 3) = "Esp.Choc" : PZFeld(17, 4) = "Esp.Choc" : PZFeld(17, 5) = "39"
				PZFeld(18, 0) = "35" : PZFeld(18, 1) = "CHOC" : PZFeld(18, 2) = "CHOC" : PZFeld(18, 3) = "Schokolade" : PZFeld(18, 4) = "Schokolade" : PZFeld(18, 5) = "15"
				PZFeld(19, 0) = "36" : PZFeld(19, 1) = "CHOg" : PZFeld(19, 2) = "CHOl" : PZFeld(19, 3) = "Schokolade" : PZFeld(19, 4) = "Schokolade" : PZFeld(19, 5) = "15"
				PZFeld(20, 0) = "37" : PZFeld(20, 1) = "COM" : PZFeld(20, 2) = "COM" : PZFeld(20, 3) = "ChocoMilk" : PZFeld(20, 4) = "ChocoMilk" : PZFeld(20, 5) = "38"
				PZFeld(21, 0) = "38" : PZFeld(21, 1) = "COMg" : PZFeld(21, 2) = "COMl" : PZFeld(21, 3) = "ChocoMilk" : PZFeld(21, 4) = "ChocoMilk" : PZFeld(21, 5) = "38"
				' Column 1 and column 2 need not share a stem (BOU against SOUP), so one code
				' column cannot be derived from the other.
				PZFeld(22, 0) = "41" : PZFeld(22, 1) = "BOU" : PZFeld(22, 2) = "SOUP" : PZFeld(22, 3) = "Suppe" : PZFeld(22, 4) = "Suppe" : PZFeld(22, 5) = "16"
				PZFeld(23, 0) = "42" : PZFeld(23, 1) = "BOUg" : PZFeld(23, 2) = "SOUl" : PZFeld(23, 3) = "Suppe" : PZFeld(23, 4) = "Suppe" : PZFeld(23, 5) = "16"
				' After channels 41 and 42 the table returns to 33 and 34, which shows again that
				' channel numbers do not rise with the row index.
				PZFeld(24, 0) = "33" : PZFeld(24, 1) = "AMI" : PZFeld(24, 2) = "AMI" : PZFeld(24, 3) = "Americano" : PZFeld(24, 4) = "Americano" : PZFeld(24, 5) = "47"
				PZFeld(25, 0) = "34" : PZFeld(25, 1) = "AMIg" : PZFeld(25, 2) = "AMIl" : PZFeld(25, 3) = "Americano" : PZFeld(25, 4) = "Americano" : PZFeld(25, 5) = "47"
				PZFeld(26, 0) = "39" : PZFeld(26, 1) = "MIL" : PZFeld(26, 2) = "MIL" : PZFeld(26, 3) = "Milch" : PZFeld(26, 4) = "Milch" : PZFeld(26, 5) = "48"
				PZFeld(27, 0) = "40" : PZFeld(27, 1) = "MILg" : PZFeld(27, 2) = "MILl" : PZFeld(27, 3) = "Milch" : PZFeld(27, 4) = "Milch" : PZFeld(27, 5) = "48"
				' Channels 45 and 46 are used here for the Macchiato pair and again in PZFeld_Kalt
				' below.
				PZFeld(28, 0) = "45" : PZFeld(28, 1) = "MAC" : PZFeld(28, 2) = "MAC" : PZFeld(28, 3) = "Macchiato" : PZFeld(28, 4) = "Macchiato" : PZFeld(28, 5) = "25"
				PZFeld(29, 0) = "46" : PZFeld(29, 1) = "MACg" : PZFeld(29, 2) = "MACl" : PZFeld(29, 3) = "Macchiato" : PZFeld(29, 4) = "Macchiato" : PZFeld(29, 5) = "25"
				PZFeld(30, 0) = "43" : PZFeld(30, 1) = "ESMA" : PZFeld(30, 2) = "EsMA" : PZFeld(30, 3) = "Esp.Macch." : PZFeld(30, 4) = "Esp.Macch." : PZFeld(30, 5) = "19"
				PZFeld(31, 0) = "44" : PZFeld(31, 1) = "ESMg" : PZFeld(31, 2) = "ESMl" : PZFeld(31, 3) = "Esp.Macch." : PZFeld(31, 4) = "Esp.Macch." : PZFeld(31, 5) = "19"
				' The hot-water pair is split. Row 32 is channel 47 HW, row 33 is channel 48 BE
				' with its own order value 18, and row 34 is channel 49 HWg.
				PZFeld(32, 0) = "47" : PZFeld(32, 1) = "HW" : PZFeld(32, 2) = "HW" : PZFeld(32, 3) = "H.-Wasser" : PZFeld(32, 4) = "H.-Wasser" : PZFeld(32, 5) = "17"
				PZFeld(33, 0) = "48" : PZFeld(33, 1) = "BE" : PZFeld(33, 2) = "GOB" : PZFeld(33, 3) = "BECHER" : PZFeld(33, 4) = "BECHER" : PZFeld(33, 5) = "18"
				' Row 34 is the last index allowed by the ReDim bound, so the table is exactly
				' full.
				PZFeld(34, 0) = "49" : PZFeld(34, 1) = "HWg" : PZFeld(34, 2) = "HWl" : PZFeld(34, 3) = "H.-Wasser" : PZFeld(34, 4) = "H.-Wasser" : PZFeld(34, 5) = "17"
				'------------------------------------------------------------------------------------------------------
				ReDim PZFeld_Kalt(1, 5)
				' PZFeld_Kalt is a separate 2 x 6 table (upper bound 1) with the same column
				' layout. Its channels 45 and 46 also appear in PZFeld rows 28 and 29, so a
				' channel number identifies a row only within one table, and a lookup has to know
				' which table it searches.
				PZFeld_Kalt(0, 0) = "45" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
				' Each of these two rows stands alone with no g/l partner, and each has its own
				' order value (23 and 50).
				PZFeld_Kalt(1, 0) = "46" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
			End Sub
		End Class

	End Class

	'**************************************************************************
	'**************************************************************************
	'**************************************************************************
	Partial Public Class MachineCodeSet
		'-----------------------------------------------------------------------------
		'Neue Konstante fuer zu bearbeitende Motoren in WAhlFix (p110)
		'-----------------------------------------------------------------------------
		Public Const MAXANZMOTORE As Byte = 18
		''' <summary>
		''' Array bounds in VB are upper bounds, so this gives MAXANZMOTORE + 1 = 19 rows (0 to 18)
		''' by 6 columns. The field initializer allocates the array with every cell Nothing before
		''' the shared constructor fills it. If MAXANZMOTORE is raised, the extra rows stay Nothing.
		''' If it is lowered below 18, the constructor writes past the end and type initialisation
		''' fails with TypeInitializationException. Being Public Shared, this one array is seen and
		''' can be overwritten by all callers.
		''' </summary>
		Public Shared SelectionTable(MAXANZMOTORE, 5) As String
		''' <summary>
		''' Runs once, before the first instance is created or a shared member other than a constant
		''' is first used, so readers of SelectionTable always see it filled. Reading MAXANZMOTORE
		''' alone does not trigger it, because constants are compiled into the calling code.
		''' </summary>
		Shared Sub New()
			'Hier werden die Kurzbezeichnungen; Bedeutungen.. untergebracht.....
			SelectionTable(0, 0) = "1" : SelectionTable(0, 1) = "ZU" : SelectionTable(0, 2) = "SU" : SelectionTable(0, 3) = "Zucker" : SelectionTable(0, 4) = "Sugar" : SelectionTable(0, 5) = "2"
			' Columns 1 and 3 hold German forms and columns 2 and 4 English forms (WE/Weisser
			' against WH/Whitener). In rows 0 to 10 the order value is the channel plus one:
			' channel 2 here gets order 3.
			SelectionTable(1, 0) = "2" : SelectionTable(1, 1) = "WE" : SelectionTable(1, 2) = "WH" : SelectionTable(1, 3) = "Weisser" : SelectionTable(1, 4) = "Whitener" : SelectionTable(1, 5) = "3"
			' Some codes are symbols that are the same in both code columns, so column 1 and
			' column 2 can be equal.
			SelectionTable(2, 0) = "3" : SelectionTable(2, 1) = ">>" : SelectionTable(2, 2) = ">>" : SelectionTable(2, 3) = "Stärker" : SelectionTable(2, 4) = "Stronger" : SelectionTable(2, 5) = "4"
			SelectionTable(3, 0) = "4" : SelectionTable(3, 1) = "STK" : SelectionTable(3, 2) = "STK" : SelectionTable(3, 3) = "Stick" : SelectionTable(3, 4) = "Stick" : SelectionTable(3, 5) = "5"
			' Column 1 codes are not limited to four characters; Kanne has five.
			SelectionTable(4, 0) = "5" : SelectionTable(4, 1) = "Kanne" : SelectionTable(4, 2) = "POT" : SelectionTable(4, 3) = "Kannenwahl" : SelectionTable(4, 4) = "Pot" : SelectionTable(4, 5) = "6"
			SelectionTable(5, 0) = "6" : SelectionTable(5, 1) = "<<" : SelectionTable(5, 2) = "<<" : SelectionTable(5, 3) = "Schwächer" : SelectionTable(5, 4) = "Weaker" : SelectionTable(5, 5) = "7"
			SelectionTable(6, 0) = "7" : SelectionTable(6, 1) = "ST" : SelectionTable(6, 2) = "ST" : SelectionTable(6, 3) = "Start" : SelectionTable(6, 4) = "Start" : SelectionTable(6, 5) = "8"
			SelectionTable(7, 0) = "8" : SelectionTable(7, 1) = "KBE" : SelectionTable(7, 2) = "NCU" : SelectionTable(7, 3) = "Becher Storno" : SelectionTable(7, 4) = "No cup" : SelectionTable(7, 5) = "9"
			SelectionTable(8, 0) = "9" : SelectionTable(8, 1) = "MOZW" : SelectionTable(8, 2) = "+MOC" : SelectionTable(8, 3) = "Mokkazuwahl" : SelectionTable(8, 4) = "Add mocca" : SelectionTable(8, 5) = "10"
			SelectionTable(9, 0) = "10" : SelectionTable(9, 1) = "ZU>>" : SelectionTable(9, 2) = "SU>>" : SelectionTable(9, 3) = "Zucker steppen" : SelectionTable(9, 4) = "Step sugar" : SelectionTable(9, 5) = "11"
			SelectionTable(10, 0) = "11" : SelectionTable(10, 1) = "WE>>" : SelectionTable(10, 2) = "WH>>" : SelectionTable(10, 3) = "Weisser steppen" : SelectionTable(10, 4) = "Step whitener" : SelectionTable(10, 5) = "12"
			' Row 11 breaks the plus-one pattern: channel 12 gets order value 36.
			SelectionTable(11, 0) = "12" : SelectionTable(11, 1) = "UM1" : SelectionTable(11, 2) = "UM1" : SelectionTable(11, 3) = "Umschalt 1" : SelectionTable(11, 4) = "Chr over 1" : SelectionTable(11, 5) = "36"
			' Channel 13 gets order value 46, again unrelated to its channel number.
			SelectionTable(12, 0) = "13" : SelectionTable(12, 1) = "NOZU" : SelectionTable(12, 2) = "NOSU" : SelectionTable(12, 3) = "Abwahl Zucker" : SelectionTable(12, 4) = "No sugar" : SelectionTable(12, 5) = "46"
			' Column 0 jumps from 13 to 75, so channel numbers are not contiguous. From here on,
			' column 5 equals column 0 in every row except row 17.
			SelectionTable(13, 0) = "75" : SelectionTable(13, 1) = "(CD2)" : SelectionTable(13, 2) = "(CD2)" : SelectionTable(13, 3) = "Alternativbecherwerk 2" : SelectionTable(13, 4) = "Alternative cup dispenser 2" : SelectionTable(13, 5) = "75"
			SelectionTable(14, 0) = "76" : SelectionTable(14, 1) = "(CD1)" : SelectionTable(14, 2) = "(CD1)" : SelectionTable(14, 3) = "Alternativbecherwerk 1" : SelectionTable(14, 4) = "Alternative cup dispenser 1" : SelectionTable(14, 5) = "76"
			SelectionTable(15, 0) = "78" : SelectionTable(15, 1) = "CD2" : SelectionTable(15, 2) = "CD2" : SelectionTable(15, 3) = "Becherwerk 2" : SelectionTable(15, 4) = "Cup dispenser 2" : SelectionTable(15, 5) = "78"
			SelectionTable(16, 0) = "79" : SelectionTable(16, 1) = "CD1" : SelectionTable(16, 2) = "CD1" : SelectionTable(16, 3) = "Becherwerk 1" : SelectionTable(16, 4) = "Cup dispenser 1" : SelectionTable(16, 5) = "79"
			' Row 17 is the exception in this block: channel 80 has order value 49.
			SelectionTable(17, 0) = "80" : SelectionTable(17, 1) = "UM2" : SelectionTable(17, 2) = "UM2" : SelectionTable(17, 3) = "Umschalt 2" : SelectionTable(17, 4) = "Chr over 2" : SelectionTable(17, 5) = "49"
			' Row 18 equals MAXANZMOTORE, the declared upper bound, so every row of SelectionTable
			' is filled.
			SelectionTable(18, 0) = "81" : SelectionTable(18, 1) = "LID" : SelectionTable(18, 2) = "LID" : SelectionTable(18, 3) = "Becherdeckelspender" : SelectionTable(18, 4) = "Cup lid dispenser" : SelectionTable(18, 5) = "81"
		End Sub

		''' <summary>
		''' Each new instance builds its own PZFeld and PZFeld_Kalt in the constructor, so changes a
		''' caller makes to one instance's arrays do not reach another instance.
		''' </summary>
		Public Class Variante7401
			''' <summary>
			''' Remains Nothing until the constructor's ReDim runs. After that it is a 29 x 6 table
			''' in the column layout given below.
			''' </summary>
			Public PZFeld(,) As String
			''' <summary>
			''' Holds the two rows kept apart from PZFeld, in the same six-column layout.
			''' </summary>
			Public PZFeld_Kalt(,) As String
			'[string[0,0] PZ/Kanal; string[0,1] Langname; string[0,2] Kurzname; string[0,3] Langname Java; string[0,4] Kurzname Java,string[0,5] Reihenfolge tabellarisch auf der Varianteseite; ]
			Public Sub New()
				'Hier werden die BMH/Motor; Kanal; Kurzbezeichnungen; Bedeutungen.. untergebracht.....ACHTUNG REIHENFOLGE
				'Wichtig: Reihenfolge ist wichtig, desswegen editieren nur nach Ausdruck der PZs
				ReDim PZFeld(28, 5)
				' The ReDim bound 28 gives rows 0 to 28. Unlike Variante4303, channel numbers here
				' rise with the row index throughout, from 15 to 36 and then 38, 39, 41 to 45.
				PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
				PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
				' Channel 17 is Espresso here but Kaffee in Variante4303. The same channel number
				' means a different product per variant, so one variant's table cannot be read for
				' another's channels.
				PZFeld(2, 0) = "17" : PZFeld(2, 1) = "ESP" : PZFeld(2, 2) = "ESP" : PZFeld(2, 3) = "Espresso" : PZFeld(2, 4) = "Espresso" : PZFeld(2, 5) = "37"
				PZFeld(3, 0) = "18" : PZFeld(3, 1) = "ESPg" : PZFeld(3, 2) = "ESPl" : PZFeld(3, 3) = "Espresso" : PZFeld(3, 4) = "Espresso" : PZFeld(3, 5) = "37"
				PZFeld(4, 0) = "19" : PZFeld(4, 1) = "ESCO" : PZFeld(4, 2) = "EXCO" : PZFeld(4, 3) = "Esp.Choc" : PZFeld(4, 4) = "Esp.Choc" : PZFeld(4, 5) = "39"
				PZFeld(5, 0) = "20" : PZFeld(5, 1) = "ESCg" : PZFeld(5, 2) = "EXCl" : PZFeld(5, 3) = "Esp.Choc" : PZFeld(5, 4) = "Esp.Choc" : PZFeld(5, 5) = "39"
				PZFeld(6, 0) = "21" : PZFeld(6, 1) = "CAL" : PZFeld(6, 2) = "CAL" : PZFeld(6, 3) = "Cafe au l." : PZFeld(6, 4) = "Cafe au l." : PZFeld(6, 5) = "21"
				PZFeld(7, 0) = "22" : PZFeld(7, 1) = "CALg" : PZFeld(7, 2) = "CALl" : PZFeld(7, 3) = "Cafe au l." : PZFeld(7, 4) = "Cafe au l." : PZFeld(7, 5) = "21"
				PZFeld(8, 0) = "23" : PZFeld(8, 1) = "CAP1" : PZFeld(8, 2) = "CAP1" : PZFeld(8, 3) = "Cappuccino" : PZFeld(8, 4) = "Cappuccino" : PZFeld(8, 5) = "20"
				PZFeld(9, 0) = "24" : PZFeld(9, 1) = "CP1g" : PZFeld(9, 2) = "CP1l" : PZFeld(9, 3) = "Cappuccino" : PZFeld(9, 4) = "Cappuccino" : PZFeld(9, 5) = "20"
				PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAP2" : PZFeld(10, 2) = "CAP2" : PZFeld(10, 3) = "Cappuccino" : PZFeld(10, 4) = "Cappuccino" : PZFeld(10, 5) = "20"
				PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CP2g" : PZFeld(11, 2) = "CP2l" : PZFeld(11, 3) = "Cappuccino" : PZFeld(11, 4) = "Cappuccino" : PZFeld(11, 5) = "20"
				' Schokolade sits at channels 27 and 28 here against 35 and 36 in Variante4303,
				' but it keeps the same order value 15.
				PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CHOC" : PZFeld(12, 2) = "CHOC" : PZFeld(12, 3) = "Schokolade" : PZFeld(12, 4) = "Schokolade" : PZFeld(12, 5) = "15"
				PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CHOg" : PZFeld(13, 2) = "CHOl" : PZFeld(13, 3) = "Schokolade" : PZFeld(13, 4) = "Schokolade" : PZFeld(13, 5) = "15"
				PZFeld(14, 0) = "29" : PZFeld(14, 1) = "COM" : PZFeld(14, 2) = "COM" : PZFeld(14, 3) = "ChocoMilk" : PZFeld(14, 4) = "ChocoMilk" : PZFeld(14, 5) = "38"
				PZFeld(15, 0) = "30" : PZFeld(15, 1) = "COMg" : PZFeld(15, 2) = "COMl" : PZFeld(15, 3) = "ChocoMilk" : PZFeld(15, 4) = "ChocoMilk" : PZFeld(15, 5) = "38"
				' The Cap.Spez. and Tee pairs have no rows in Variante4303; they bring order
				' values 30 and 31 into this table.
				PZFeld(16, 0) = "31" : PZFeld(16, 1) = "CSP1" : PZFeld(16, 2) = "CSP1" : PZFeld(16, 3) = "Cap.Spez." : PZFeld(16, 4) = "Cap.Spez." : PZFeld(16, 5) = "30"
				PZFeld(17, 0) = "32" : PZFeld(17, 1) = "CS1g" : PZFeld(17, 2) = "CS1l" : PZFeld(17, 3) = "Cap.Spez." : PZFeld(17, 4) = "Cap.Spez." : PZFeld(17, 5) = "30"
				PZFeld(18, 0) = "33" : PZFeld(18, 1) = "TEE1" : PZFeld(18, 2) = "TEA1" : PZFeld(18, 3) = "Tee" : PZFeld(18, 4) = "Tee" : PZFeld(18, 5) = "31"
				PZFeld(19, 0) = "34" : PZFeld(19, 1) = "TE1g" : PZFeld(19, 2) = "TE1l" : PZFeld(19, 3) = "Tee" : PZFeld(19, 4) = "Tee" : PZFeld(19, 5) = "31"
				PZFeld(20, 0) = "35" : PZFeld(20, 1) = "BOU" : PZFeld(20, 2) = "SOUP" : PZFeld(20, 3) = "Suppe" : PZFeld(20, 4) = "Suppe" : PZFeld(20, 5) = "16"
				PZFeld(21, 0) = "36" : PZFeld(21, 1) = "BOUg" : PZFeld(21, 2) = "SOUl" : PZFeld(21, 3) = "Suppe" : PZFeld(21, 4) = "Suppe" : PZFeld(21, 5) = "16"
				' Channel 37 is skipped. HW is 38, BE is 39 and HWg is 41, so channel 40 has no
				' row in this table.
				PZFeld(22, 0) = "38" : PZFeld(22, 1) = "HW" : PZFeld(22, 2) = "HW" : PZFeld(22, 3) = "H.-Wasser" : PZFeld(22, 4) = "H.-Wasser" : PZFeld(22, 5) = "17"
				PZFeld(23, 0) = "39" : PZFeld(23, 1) = "BE" : PZFeld(23, 2) = "GOB" : PZFeld(23, 3) = "BECHER" : PZFeld(23, 4) = "BECHER" : PZFeld(23, 5) = "18"
				PZFeld(24, 0) = "41" : PZFeld(24, 1) = "HWg" : PZFeld(24, 2) = "HWl" : PZFeld(24, 3) = "H.-Wasser" : PZFeld(24, 4) = "H.-Wasser" : PZFeld(24, 5) = "17"
				' The Macchiato pair carries order value 25 like MAC in Variante4303, even though
				' its codes differ (MAC2/MC2g).
				PZFeld(25, 0) = "42" : PZFeld(25, 1) = "MAC2" : PZFeld(25, 2) = "MAC2" : PZFeld(25, 3) = "Macchiato" : PZFeld(25, 4) = "Macchiato" : PZFeld(25, 5) = "25"
				PZFeld(26, 0) = "43" : PZFeld(26, 1) = "MC2g" : PZFeld(26, 2) = "MC2l" : PZFeld(26, 3) = "Macchiato" : PZFeld(26, 4) = "Macchiato" : PZFeld(26, 5) = "25"
				' Column 2 here is ESMA without a digit while column 1 is ESM2, so the two code
				' columns cannot be derived from each other.
				PZFeld(27, 0) = "44" : PZFeld(27, 1) = "ESM2" : PZFeld(27, 2) = "ESMA" : PZFeld(27, 3) = "Esp.Macch." : PZFeld(27, 4) = "Esp.Macch." : PZFeld(27, 5) = "19"
				' Channel 45 in this last row is also the channel of PZFeld_Kalt row 0 below.
				PZFeld(28, 0) = "45" : PZFeld(28, 1) = "EM2g" : PZFeld(28, 2) = "EM2l" : PZFeld(28, 3) = "Esp.Macch." : PZFeld(28, 4) = "Esp.Macch." : PZFeld(28, 5) = "19"
				'------------------------------------------------------------------------------------------------------
				ReDim PZFeld_Kalt(1, 5)
				' These two rows are identical to the PZFeld_Kalt rows of Variante4303, channels
				' 45 and 46 included.
				PZFeld_Kalt(0, 0) = "45" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
				PZFeld_Kalt(1, 0) = "46" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
			End Sub
		End Class

		''' <summary>
		''' The largest table set in this file: 37 rows in PZFeld and 2 in PZFeld_Kalt, each
		''' instance getting its own arrays.
		''' </summary>
		Public Class Variante8401
			''' <summary>
			''' Remains Nothing until the constructor's ReDim makes it a 37 x 6 table.
			''' </summary>
			Public PZFeld(,) As String
			''' <summary>
			''' Two-row table in the same column layout. In this class its channels are 43 and 44.
			''' </summary>
			Public PZFeld_Kalt(,) As String
			'[string[0,0] PZ/Kanal; string[0,1] Langname; string[0,2] Kurzname; string[0,3] Langname Java; string[0,4] Kurzname Java,string[0,5] Reihenfolge tabellarisch auf der Varianteseite; ]
			Public Sub New()
				'Hier werden die BMH/Motor; Kanal; Kurzbezeichnungen; Bedeutungen.. untergebracht.....ACHTUNG REIHENFOLGE
				'Wichtig: Reihenfolge ist wichtig, desswegen editieren nur nach Ausdruck der PZs
				ReDim PZFeld(36, 5)
				' The ReDim bound 36 gives rows 0 to 36. Channels start at 15 as in the other
				' variants, but the product on each channel shifts again.
				PZFeld(0, 0) = "15" : PZFeld(0, 1) = "CAF1" : PZFeld(0, 2) = "COF1" : PZFeld(0, 3) = "Kaffee" : PZFeld(0, 4) = "Kaffee" : PZFeld(0, 5) = "13"
				PZFeld(1, 0) = "16" : PZFeld(1, 1) = "CA1g" : PZFeld(1, 2) = "CO1l" : PZFeld(1, 3) = "Kaffee" : PZFeld(1, 4) = "Kaffee" : PZFeld(1, 5) = "13"
				PZFeld(2, 0) = "17" : PZFeld(2, 1) = "CAF2" : PZFeld(2, 2) = "COF2" : PZFeld(2, 3) = "Kaffee" : PZFeld(2, 4) = "Kaffee" : PZFeld(2, 5) = "14"
				PZFeld(3, 0) = "18" : PZFeld(3, 1) = "CA2g" : PZFeld(3, 2) = "CO2l" : PZFeld(3, 3) = "Kaffee" : PZFeld(3, 4) = "Kaffee" : PZFeld(3, 5) = "14"
				' A third coffee pair appears only in this variant, with order value 43 rather
				' than 13 or 14.
				PZFeld(4, 0) = "19" : PZFeld(4, 1) = "CAF3" : PZFeld(4, 2) = "COF3" : PZFeld(4, 3) = "Kaffee" : PZFeld(4, 4) = "Kaffee" : PZFeld(4, 5) = "43"
				PZFeld(5, 0) = "20" : PZFeld(5, 1) = "CA3g" : PZFeld(5, 2) = "CO3l" : PZFeld(5, 3) = "Kaffee" : PZFeld(5, 4) = "Kaffee" : PZFeld(5, 5) = "43"
				PZFeld(6, 0) = "21" : PZFeld(6, 1) = "ESP" : PZFeld(6, 2) = "ESP" : PZFeld(6, 3) = "Espresso" : PZFeld(6, 4) = "Espresso" : PZFeld(6, 5) = "37"
				PZFeld(7, 0) = "22" : PZFeld(7, 1) = "ESPg" : PZFeld(7, 2) = "ESPl" : PZFeld(7, 3) = "Espresso" : PZFeld(7, 4) = "Espresso" : PZFeld(7, 5) = "37"
				PZFeld(8, 0) = "23" : PZFeld(8, 1) = "ESCO" : PZFeld(8, 2) = "EXCO" : PZFeld(8, 3) = "Esp.Choc" : PZFeld(8, 4) = "Esp.Choc" : PZFeld(8, 5) = "39"
				PZFeld(9, 0) = "24" : PZFeld(9, 1) = "ESCg" : PZFeld(9, 2) = "EXCl" : PZFeld(9, 3) = "Esp.Choc" : PZFeld(9, 4) = "Esp.Choc" : PZFeld(9, 5) = "39"
				PZFeld(10, 0) = "25" : PZFeld(10, 1) = "CAL" : PZFeld(10, 2) = "CAL" : PZFeld(10, 3) = "Cafe au l." : PZFeld(10, 4) = "Cafe au l." : PZFeld(10, 5) = "21"
				PZFeld(11, 0) = "26" : PZFeld(11, 1) = "CALg" : PZFeld(11, 2) = "CALl" : PZFeld(11, 3) = "Cafe au l." : PZFeld(11, 4) = "Cafe au l." : PZFeld(11, 5) = "21"
				PZFeld(12, 0) = "27" : PZFeld(12, 1) = "CAP1" : PZFeld(12, 2) = "CAP1" : PZFeld(12, 3) = "Cappuccino" : PZFeld(12, 4) = "Cappuccino" : PZFeld(12, 5) = "20"
				PZFeld(13, 0) = "28" : PZFeld(13, 1) = "CP1g" : PZFeld(13, 2) = "CP1l" : PZFeld(13, 3) = "Cappuccino" : PZFeld(13, 4) = "Cappuccino" : PZFeld(13, 5) = "20"
				PZFeld(14, 0) = "29" : PZFeld(14, 1) = "CAP2" : PZFeld(14, 2) = "CAP2" : PZFeld(14, 3) = "Cappuccino" : PZFeld(14, 4) = "Cappuccino" : PZFeld(14, 5) = "20"
				PZFeld(15, 0) = "30" : PZFeld(15, 1) = "CP2g" : PZFeld(15, 2) = "CP2l" : PZFeld(15, 3) = "Cappuccino" : PZFeld(15, 4) = "Cappuccino" : PZFeld(15, 5) = "20"
				PZFeld(16, 0) = "31" : PZFeld(16, 1) = "CAP3" : PZFeld(16, 2) = "CAP3" : PZFeld(16, 3) = "Cappuccino" : PZFeld(16, 4) = "Cappuccino" : PZFeld(16, 5) = "20"
				PZFeld(17, 0) = "32" : PZFeld(17, 1) = "CP3g" : PZFeld(17, 2) = "CP3l" : PZFeld(17, 3) = "Cappuccino" : PZFeld(17, 4) = "Cappuccino" : PZFeld(17, 5) = "20"
				PZFeld(18, 0) = "33" : PZFeld(18, 1) = "CHOC" : PZFeld(18, 2) = "CHOC" : PZFeld(18, 3) = "Schokolade" : PZFeld(18, 4) = "Schokolade" : PZFeld(18, 5) = "15"
				PZFeld(19, 0) = "34" : PZFeld(19, 1) = "CHOg" : PZFeld(19, 2) = "CHOl" : PZFeld(19, 3) = "Schokolade" : PZFeld(19, 4) = "Schokolade" : PZFeld(19, 5) = "15"
				PZFeld(20, 0) = "35" : PZFeld(20, 1) = "COM" : PZFeld(20, 2) = "COM" : PZFeld(20, 3) = "ChocoMilk" : PZFeld(20, 4) = "ChocoMilk" : PZFeld(20, 5) = "38"
				PZFeld(21, 0) = "36" : PZFeld(21, 1) = "COMg" : PZFeld(21, 2) = "COMl" : PZFeld(21, 3) = "ChocoMilk" : PZFeld(21, 4) = "ChocoMilk" : PZFeld(21, 5) = "38"
				' The CSP2 pair on channels 37 and 38 comes before CSP1, whose rows 24 and 25 jump
				' to channels 43 and 44. Row 26 then drops back to 39, and all four Cap.Spez. rows
				' share order value 30.
				PZFeld(22, 0) = "37" : PZFeld(22, 1) = "CSP2" : PZFeld(22, 2) = "CSP2" : PZFeld(22, 3) = "Cap.Spez." : PZFeld(22, 4) = "Cap.Spez." : PZFeld(22, 5) = "30"
				PZFeld(23, 0) = "38" : PZFeld(23, 1) = "CS2g" : PZFeld(23, 2) = "CS2l" : PZFeld(23, 3) = "Cap.Spez." : PZFeld(23, 4) = "Cap.Spez." : PZFeld(23, 5) = "30"
				' Channels 43 and 44 are also the channels of PZFeld_Kalt in this class.
				PZFeld(24, 0) = "43" : PZFeld(24, 1) = "CSP1" : PZFeld(24, 2) = "CSP1" : PZFeld(24, 3) = "Cap.Spez." : PZFeld(24, 4) = "Cap.Spez." : PZFeld(24, 5) = "30"
				PZFeld(25, 0) = "44" : PZFeld(25, 1) = "CS1g" : PZFeld(25, 2) = "CS1l" : PZFeld(25, 3) = "Cap.Spez." : PZFeld(25, 4) = "Cap.Spez." : PZFeld(25, 5) = "30"
				' Channels 39 to 42 follow rows that already used 43 and 44, which shows that row
				' order and channel order differ here too.
				PZFeld(26, 0) = "39" : PZFeld(26, 1) = "TEE1" : PZFeld(26, 2) = "TEA1" : PZFeld(26, 3) = "Tee" : PZFeld(26, 4) = "Tee" : PZFeld(26, 5) = "31"
				PZFeld(27, 0) = "40" : PZFeld(27, 1) = "TE1g" : PZFeld(27, 2) = "TE1l" : PZFeld(27, 3) = "Tee" : PZFeld(27, 4) = "Tee" : PZFeld(27, 5) = "31"
				PZFeld(28, 0) = "41" : PZFeld(28, 1) = "BOU" : PZFeld(28, 2) = "SOUP" : PZFeld(28, 3) = "Suppe" : PZFeld(28, 4) = "Suppe" : PZFeld(28, 5) = "16"
				PZFeld(29, 0) = "42" : PZFeld(29, 1) = "BOUg" : PZFeld(29, 2) = "SOUl" : PZFeld(29, 3) = "Suppe" : PZFeld(29, 4) = "Suppe" : PZFeld(29, 5) = "16"
				' HW is 46, BE is 47 and HWg is 49, so channels 45 and 48 have no row in this
				' table.
				PZFeld(30, 0) = "46" : PZFeld(30, 1) = "HW" : PZFeld(30, 2) = "HW" : PZFeld(30, 3) = "H.-Wasser" : PZFeld(30, 4) = "H.-Wasser" : PZFeld(30, 5) = "17"
				PZFeld(31, 0) = "47" : PZFeld(31, 1) = "BE" : PZFeld(31, 2) = "GOB" : PZFeld(31, 3) = "BECHER" : PZFeld(31, 4) = "BECHER" : PZFeld(31, 5) = "18"
				PZFeld(32, 0) = "49" : PZFeld(32, 1) = "HWg" : PZFeld(32, 2) = "HWl" : PZFeld(32, 3) = "H.-Wasser" : PZFeld(32, 4) = "H.-Wasser" : PZFeld(32, 5) = "17"
				PZFeld(33, 0) = "50" : PZFeld(33, 1) = "MAC2" : PZFeld(33, 2) = "MAC2" : PZFeld(33, 3) = "Macchiato" : PZFeld(33, 4) = "Macchiato" : PZFeld(33, 5) = "25"
				PZFeld(34, 0) = "51" : PZFeld(34, 1) = "MC2g" : PZFeld(34, 2) = "MC2l" : PZFeld(34, 3) = "Macchiato" : PZFeld(34, 4) = "Macchiato" : PZFeld(34, 5) = "25"
				PZFeld(35, 0) = "52" : PZFeld(35, 1) = "ESM2" : PZFeld(35, 2) = "ESMA" : PZFeld(35, 3) = "Esp.Macch." : PZFeld(35, 4) = "Esp.Macch." : PZFeld(35, 5) = "19"
				' Row 36 is the last index allowed by ReDim PZFeld(36, 5), so the table is exactly
				' full.
				PZFeld(36, 0) = "53" : PZFeld(36, 1) = "EM2g" : PZFeld(36, 2) = "EM2l" : PZFeld(36, 3) = "Esp.Macch." : PZFeld(36, 4) = "Esp.Macch." : PZFeld(36, 5) = "19"
				'------------------------------------------------------------------------------------------------------
				ReDim PZFeld_Kalt(1, 5)
				' This class uses channels 43 and 44 for the two PZFeld_Kalt rows, unlike 45 and
				' 46 in the other variants. Those channels match the CSP1 pair in PZFeld rows 24
				' and 25.
				PZFeld_Kalt(0, 0) = "43" : PZFeld_Kalt(0, 1) = "KW" : PZFeld_Kalt(0, 2) = "KW" : PZFeld_Kalt(0, 3) = "st.Wasser" : PZFeld_Kalt(0, 4) = "st.Wasser" : PZFeld_Kalt(0, 5) = "23"
				' Keeps order value 50, like the CO2W row in the other variants, so only column 0
				' differs between the variants' PZFeld_Kalt tables.
				PZFeld_Kalt(1, 0) = "44" : PZFeld_Kalt(1, 1) = "CO2W" : PZFeld_Kalt(1, 2) = "CO2W" : PZFeld_Kalt(1, 3) = "CO2-Wasser" : PZFeld_Kalt(1, 4) = "CO2-Wasser" : PZFeld_Kalt(1, 5) = "50"
			End Sub
		End Class

		Partial Public Class Variante8501
			'[string[0,0] PZ/Kanal; string[0,1] Langname; string[0,2] Kurzname; string[0,3] Langname Java; string[0,4] Kurzname Java,string[0,5] Reihenfolge tabellarisch auf der Varianteeite; ]
		End Class

	End Class

End Class
