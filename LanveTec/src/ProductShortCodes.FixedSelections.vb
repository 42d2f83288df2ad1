' Builds fixed lookup tables of selection buttons for several machine variants. Each variant class
' fills, in its constructor, a two-dimensional string array PZFeld with one row per button and a
' two-row PZFeld_Kalt for the two cold-water buttons. FixedSelections fills the Shared
' SelectionCodeTable once, in its shared constructor, with the buttons all variants have in
' common. Every row in these tables has six columns: a numeric code as text in column 0, two short
' labels in columns 1 and 2, two display names in columns 3 and 4, and another numeric string in
' column 5. No method here reads the tables back, so row positions, column meanings and code
' values are what any reader depends on. The variant tables belong to each instance and are
' rebuilt on each New, while SelectionCodeTable is a single array that all readers share.
Option Strict Off
Option Explicit On

Imports FehlerMeldung.HGFehlermeldung
Imports System.Globalization.CultureInfo


Partial Public Class HGPZKurzbezeichner

#Region " Méthodes publiques "

#Region " CVT "

    Partial Class ChoiceCodes

        ''' <summary>
        ''' Classe CVT : Variante CVT/3201/Easy Cup = 26 boutons dans la colonne 0
        ''' </summary>
        Partial Public Class Variante3201

            ''' <summary>
            ''' Fills both tables from scratch on every instantiation, so two Variante3201 objects
            ''' hold separate arrays and changing an entry in one does not touch the other.
            ''' </summary>
            Sub New()

                ' VB upper bounds are inclusive, so (25, 5) gives 26 rows of 6 columns, matching
                ' rows 0 to 25 below. Adding a button means raising 25 too, or the new index
                ' throws IndexOutOfRangeException. ReDim without Preserve discards any earlier
                ' content.
                ReDim PZFeld(25, 5)
                'Auswahl:
                Me.PZFeld(0, 0) = "15" : Me.PZFeld(0, 1) = "CAF1" : Me.PZFeld(0, 2) = "COF1" : Me.PZFeld(0, 3) = "Kaffee" : Me.PZFeld(0, 4) = "Kaffee" : Me.PZFeld(0, 5) = "13"
                ' Rows come in pairs. The second row takes the next column 0 code (15 then 16),
                ' keeps columns 3 to 5 unchanged, and has labels ending in g and l; here CAF1/COF1
                ' becomes CA1g/CO1l.
                Me.PZFeld(1, 0) = "16" : Me.PZFeld(1, 1) = "CA1g" : Me.PZFeld(1, 2) = "CO1l" : Me.PZFeld(1, 3) = "Kaffee" : Me.PZFeld(1, 4) = "Kaffee" : Me.PZFeld(1, 5) = "13"
                ' ESP has code 17 here but 19 in Variante5201 and Variante8405, while its column 5
                ' value 37 is the same in all three. Column 0 therefore depends on the variant and
                ' column 5 does not.
                Me.PZFeld(2, 0) = "17" : Me.PZFeld(2, 1) = "ESP" : Me.PZFeld(2, 2) = "ESP" : Me.PZFeld(2, 3) = "Espresso" : Me.PZFeld(2, 4) = "Espresso" : Me.PZFeld(2, 5) = "37"
                Me.PZFeld(3, 0) = "18" : Me.PZFeld(3, 1) = "ESPg" : Me.PZFeld(3, 2) = "ESPl" : Me.PZFeld(3, 3) = "Espresso" : Me.PZFeld(3, 4) = "Espresso" : Me.PZFeld(3, 5) = "37"
                ' CAP1 and CAP2 are distinct buttons with distinct codes (21 and 23), yet both
                ' carry 20 in column 5, so column 5 does not identify a single row.
                Me.PZFeld(4, 0) = "21" : Me.PZFeld(4, 1) = "CAP1" : Me.PZFeld(4, 2) = "CAP1" : Me.PZFeld(4, 3) = "Cappuccino" : Me.PZFeld(4, 4) = "Cappuccino" : Me.PZFeld(4, 5) = "20"
                Me.PZFeld(5, 0) = "22" : Me.PZFeld(5, 1) = "CP1g" : Me.PZFeld(5, 2) = "CP1l" : Me.PZFeld(5, 3) = "Cappuccino" : Me.PZFeld(5, 4) = "Cappuccino" : Me.PZFeld(5, 5) = "20"
                Me.PZFeld(6, 0) = "23" : Me.PZFeld(6, 1) = "CAP2" : Me.PZFeld(6, 2) = "CAP2" : Me.PZFeld(6, 3) = "Cappuccino" : Me.PZFeld(6, 4) = "Cappuccino" : Me.PZFeld(6, 5) = "20"
                Me.PZFeld(7, 0) = "24" : Me.PZFeld(7, 1) = "CP2g" : Me.PZFeld(7, 2) = "CP2l" : Me.PZFeld(7, 3) = "Cappuccino" : Me.PZFeld(7, 4) = "Cappuccino" : Me.PZFeld(7, 5) = "20"
                Me.PZFeld(8, 0) = "25" : Me.PZFeld(8, 1) = "ESCO" : Me.PZFeld(8, 2) = "EXCO" : Me.PZFeld(8, 3) = "Esp.Choc" : Me.PZFeld(8, 4) = "Esp.Choc" : Me.PZFeld(8, 5) = "39"
                Me.PZFeld(9, 0) = "26" : Me.PZFeld(9, 1) = "ESCg" : Me.PZFeld(9, 2) = "EXCl" : Me.PZFeld(9, 3) = "Esp.Choc" : Me.PZFeld(9, 4) = "Esp.Choc" : Me.PZFeld(9, 5) = "39"
                Me.PZFeld(10, 0) = "27" : Me.PZFeld(10, 1) = "AMI" : Me.PZFeld(10, 2) = "AMI" : Me.PZFeld(10, 3) = "Americano" : Me.PZFeld(10, 4) = "Americano" : Me.PZFeld(10, 5) = "47"
                Me.PZFeld(11, 0) = "28" : Me.PZFeld(11, 1) = "AMIg" : Me.PZFeld(11, 2) = "AMIl" : Me.PZFeld(11, 3) = "Americano" : Me.PZFeld(11, 4) = "Americano" : Me.PZFeld(11, 5) = "47"

                ' Row order does not follow column 0. Rows 12 and 13 hold codes 19 and 20 after
                ' rows 10 and 11 with 27 and 28, so a code cannot be turned into a row index by
                ' subtracting 15; for code 19 that gives row 4, which holds 21.
                Me.PZFeld(12, 0) = "19" : Me.PZFeld(12, 1) = "CAL" : Me.PZFeld(12, 2) = "CAL" : Me.PZFeld(12, 3) = "Cafe au l." : Me.PZFeld(12, 4) = "Cafe au l." : Me.PZFeld(12, 5) = "21"
                Me.PZFeld(13, 0) = "20" : Me.PZFeld(13, 1) = "CALg" : Me.PZFeld(13, 2) = "CALl" : Me.PZFeld(13, 3) = "Cafe au l." : Me.PZFeld(13, 4) = "Cafe au l." : Me.PZFeld(13, 5) = "21"

                Me.PZFeld(14, 0) = "31" : Me.PZFeld(14, 1) = "CHOC" : Me.PZFeld(14, 2) = "CHOC" : Me.PZFeld(14, 3) = "Schokolade" : Me.PZFeld(14, 4) = "Schokolade" : Me.PZFeld(14, 5) = "15"
                Me.PZFeld(15, 0) = "32" : Me.PZFeld(15, 1) = "CHOg" : Me.PZFeld(15, 2) = "CHOl" : Me.PZFeld(15, 3) = "Schokolade" : Me.PZFeld(15, 4) = "Schokolade" : Me.PZFeld(15, 5) = "15"
                Me.PZFeld(16, 0) = "33" : Me.PZFeld(16, 1) = "COM" : Me.PZFeld(16, 2) = "COM" : Me.PZFeld(16, 3) = "ChocoMilk" : Me.PZFeld(16, 4) = "ChocoMilk" : Me.PZFeld(16, 5) = "38"
                Me.PZFeld(17, 0) = "34" : Me.PZFeld(17, 1) = "COMg" : Me.PZFeld(17, 2) = "COMl" : Me.PZFeld(17, 3) = "ChocoMilk" : Me.PZFeld(17, 4) = "ChocoMilk" : Me.PZFeld(17, 5) = "38"
                Me.PZFeld(18, 0) = "35" : Me.PZFeld(18, 1) = "MIL" : Me.PZFeld(18, 2) = "MIL" : Me.PZFeld(18, 3) = "Milch" : Me.PZFeld(18, 4) = "Milch" : Me.PZFeld(18, 5) = "48"
                Me.PZFeld(19, 0) = "36" : Me.PZFeld(19, 1) = "MILg" : Me.PZFeld(19, 2) = "MILl" : Me.PZFeld(19, 3) = "Milch" : Me.PZFeld(19, 4) = "Milch" : Me.PZFeld(19, 5) = "48"

                ' Codes 29 and 30 fill the gap left between 28 and 31 above. Across this table
                ' each code from 15 to 38 occurs exactly once, plus 47 and 48, for 26 rows.
                Me.PZFeld(20, 0) = "29" : Me.PZFeld(20, 1) = "MAC" : Me.PZFeld(20, 2) = "MAC" : Me.PZFeld(20, 3) = "Macchiato" : Me.PZFeld(20, 4) = "Macchiato" : Me.PZFeld(20, 5) = "25"
                Me.PZFeld(21, 0) = "30" : Me.PZFeld(21, 1) = "MACg" : Me.PZFeld(21, 2) = "MACl" : Me.PZFeld(21, 3) = "Macchiato" : Me.PZFeld(21, 4) = "Macchiato" : Me.PZFeld(21, 5) = "25"
                Me.PZFeld(22, 0) = "37" : Me.PZFeld(22, 1) = "ESMA" : Me.PZFeld(22, 2) = "EsMA" : Me.PZFeld(22, 3) = "Esp.Macch." : Me.PZFeld(22, 4) = "Esp.Macch." : Me.PZFeld(22, 5) = "19"
                Me.PZFeld(23, 0) = "38" : Me.PZFeld(23, 1) = "ESMg" : Me.PZFeld(23, 2) = "ESMl" : Me.PZFeld(23, 3) = "Esp.Macch." : Me.PZFeld(23, 4) = "Esp.Macch." : Me.PZFeld(23, 5) = "19"

                ' The last two rows are not a g/l pair: HW and BE have different column 5 values
                ' (17 and 18) and their labels carry no suffix. Codes 47 and 48 and these two rows
                ' are identical in every variant filled in this file.
                Me.PZFeld(24, 0) = "47" : Me.PZFeld(24, 1) = "HW" : Me.PZFeld(24, 2) = "HW" : Me.PZFeld(24, 3) = "H.-Wasser" : Me.PZFeld(24, 4) = "H.-Wasser" : Me.PZFeld(24, 5) = "17"
                Me.PZFeld(25, 0) = "48" : Me.PZFeld(25, 1) = "BE" : Me.PZFeld(25, 2) = "GOB" : Me.PZFeld(25, 3) = "BECHER" : Me.PZFeld(25, 4) = "BECHER" : Me.PZFeld(25, 5) = "18"

                ' The cold-water buttons live in their own two-row array. Its codes 45 and 46 do
                ' not occur in this class's PZFeld, so a code matched in either array belongs to
                ' that array alone.
                ReDim Me.PZFeld_Kalt(1, 5)
                Me.PZFeld_Kalt(0, 0) = "45" : Me.PZFeld_Kalt(0, 1) = "KW" : Me.PZFeld_Kalt(0, 2) = "KW" : Me.PZFeld_Kalt(0, 3) = "st.Wasser" : Me.PZFeld_Kalt(0, 4) = "st.Wasser" : Me.PZFeld_Kalt(0, 5) = "23"
                Me.PZFeld_Kalt(1, 0) = "46" : Me.PZFeld_Kalt(1, 1) = "CO2W" : Me.PZFeld_Kalt(1, 2) = "CO2W" : Me.PZFeld_Kalt(1, 3) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 4) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class

        ''' <summary>
        ''' Classe CVT : Variante CVT/5201/Easy Cup+ = 34 boutons dans la colonne 0
        ''' </summary>
        Public Class Variante5201

            ''' <summary>
            ''' Public mutable array fields. Arrays are reference types, so whoever reads a field
            ''' gets the same array and can change entries in place for this instance.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            Sub New()

                ' Inclusive bounds again: 34 rows, indices 0 to 33, one for each code from 15 to
                ' 48.
                ReDim PZFeld(33, 5)
                'Auswahl:
                Me.PZFeld(0, 0) = "15" : Me.PZFeld(0, 1) = "CAF1" : Me.PZFeld(0, 2) = "COF1" : Me.PZFeld(0, 3) = "Kaffee" : Me.PZFeld(0, 4) = "Kaffee" : Me.PZFeld(0, 5) = "13"
                Me.PZFeld(1, 0) = "16" : Me.PZFeld(1, 1) = "CA1g" : Me.PZFeld(1, 2) = "CO1l" : Me.PZFeld(1, 3) = "Kaffee" : Me.PZFeld(1, 4) = "Kaffee" : Me.PZFeld(1, 5) = "13"
                ' CAF2 is a second coffee button with its own column 5 value 14, while the three
                ' cappuccino pairs below all share 20. Buttons with the same name in columns 3 and
                ' 4 may or may not differ in column 5.
                Me.PZFeld(2, 0) = "17" : Me.PZFeld(2, 1) = "CAF2" : Me.PZFeld(2, 2) = "COF2" : Me.PZFeld(2, 3) = "Kaffee" : Me.PZFeld(2, 4) = "Kaffee" : Me.PZFeld(2, 5) = "14"
                Me.PZFeld(3, 0) = "18" : Me.PZFeld(3, 1) = "CA2g" : Me.PZFeld(3, 2) = "CO2l" : Me.PZFeld(3, 3) = "Kaffee" : Me.PZFeld(3, 4) = "Kaffee" : Me.PZFeld(3, 5) = "14"

                Me.PZFeld(4, 0) = "19" : Me.PZFeld(4, 1) = "ESP" : Me.PZFeld(4, 2) = "ESP" : Me.PZFeld(4, 3) = "Espresso" : Me.PZFeld(4, 4) = "Espresso" : Me.PZFeld(4, 5) = "37"
                Me.PZFeld(5, 0) = "20" : Me.PZFeld(5, 1) = "ESPg" : Me.PZFeld(5, 2) = "ESPl" : Me.PZFeld(5, 3) = "Espresso" : Me.PZFeld(5, 4) = "Espresso" : Me.PZFeld(5, 5) = "37"

                Me.PZFeld(6, 0) = "23" : Me.PZFeld(6, 1) = "CAP1" : Me.PZFeld(6, 2) = "CAP1" : Me.PZFeld(6, 3) = "Cappuccino" : Me.PZFeld(6, 4) = "Cappuccino" : Me.PZFeld(6, 5) = "20"
                Me.PZFeld(7, 0) = "24" : Me.PZFeld(7, 1) = "CP1g" : Me.PZFeld(7, 2) = "CP1l" : Me.PZFeld(7, 3) = "Cappuccino" : Me.PZFeld(7, 4) = "Cappuccino" : Me.PZFeld(7, 5) = "20"
                Me.PZFeld(8, 0) = "25" : Me.PZFeld(8, 1) = "CAP2" : Me.PZFeld(8, 2) = "CAP2" : Me.PZFeld(8, 3) = "Cappuccino" : Me.PZFeld(8, 4) = "Cappuccino" : Me.PZFeld(8, 5) = "20"
                Me.PZFeld(9, 0) = "26" : Me.PZFeld(9, 1) = "CP2g" : Me.PZFeld(9, 2) = "CP2l" : Me.PZFeld(9, 3) = "Cappuccino" : Me.PZFeld(9, 4) = "Cappuccino" : Me.PZFeld(9, 5) = "20"
                ' CAP3 and CP3g exist in this variant and in Variante8405 but not in Variante3201,
                ' where codes 27 and 28 belong to AMI and AMIg instead.
                Me.PZFeld(10, 0) = "27" : Me.PZFeld(10, 1) = "CAP3" : Me.PZFeld(10, 2) = "CAP3" : Me.PZFeld(10, 3) = "Cappuccino" : Me.PZFeld(10, 4) = "Cappuccino" : Me.PZFeld(10, 5) = "20"
                Me.PZFeld(11, 0) = "28" : Me.PZFeld(11, 1) = "CP3g" : Me.PZFeld(11, 2) = "CP3l" : Me.PZFeld(11, 3) = "Cappuccino" : Me.PZFeld(11, 4) = "Cappuccino" : Me.PZFeld(11, 5) = "20"

                Me.PZFeld(12, 0) = "29" : Me.PZFeld(12, 1) = "ESCO" : Me.PZFeld(12, 2) = "EXCO" : Me.PZFeld(12, 3) = "Esp.Choc" : Me.PZFeld(12, 4) = "Esp.Choc" : Me.PZFeld(12, 5) = "39"
                Me.PZFeld(13, 0) = "30" : Me.PZFeld(13, 1) = "ESCg" : Me.PZFeld(13, 2) = "EXCl" : Me.PZFeld(13, 3) = "Esp.Choc" : Me.PZFeld(13, 4) = "Esp.Choc" : Me.PZFeld(13, 5) = "39"
                Me.PZFeld(14, 0) = "31" : Me.PZFeld(14, 1) = "ESC2" : Me.PZFeld(14, 2) = "EXC2" : Me.PZFeld(14, 3) = "Esp.Choc" : Me.PZFeld(14, 4) = "Esp.Choc" : Me.PZFeld(14, 5) = "39"
                Me.PZFeld(15, 0) = "32" : Me.PZFeld(15, 1) = "ES2g" : Me.PZFeld(15, 2) = "EX2l" : Me.PZFeld(15, 3) = "Esp.Choc" : Me.PZFeld(15, 4) = "Esp.Choc" : Me.PZFeld(15, 5) = "39"

                ' AMI sits at codes 35 and 36, while rows 30 and 31 further down carry 33 and 34.
                ' Rows are grouped by product, not sorted by code.
                Me.PZFeld(16, 0) = "35" : Me.PZFeld(16, 1) = "AMI" : Me.PZFeld(16, 2) = "AMI" : Me.PZFeld(16, 3) = "Americano" : Me.PZFeld(16, 4) = "Americano" : Me.PZFeld(16, 5) = "47"
                Me.PZFeld(17, 0) = "36" : Me.PZFeld(17, 1) = "AMIg" : Me.PZFeld(17, 2) = "AMIl" : Me.PZFeld(17, 3) = "Americano" : Me.PZFeld(17, 4) = "Americano" : Me.PZFeld(17, 5) = "47"

                ' Cafe au lait takes codes 21 and 22 here, the codes Variante3201 gives to CAP1
                ' and CP1g, so a code read from one variant's table must not be looked up in
                ' another's.
                Me.PZFeld(18, 0) = "21" : Me.PZFeld(18, 1) = "CAL" : Me.PZFeld(18, 2) = "CAL" : Me.PZFeld(18, 3) = "Cafe au l." : Me.PZFeld(18, 4) = "Cafe au l." : Me.PZFeld(18, 5) = "21"
                Me.PZFeld(19, 0) = "22" : Me.PZFeld(19, 1) = "CALg" : Me.PZFeld(19, 2) = "CALl" : Me.PZFeld(19, 3) = "Cafe au l." : Me.PZFeld(19, 4) = "Cafe au l." : Me.PZFeld(19, 5) = "21"

                Me.PZFeld(20, 0) = "37" : Me.PZFeld(20, 1) = "CHOC" : Me.PZFeld(20, 2) = "CHOC" : Me.PZFeld(20, 3) = "Schokolade" : Me.PZFeld(20, 4) = "Schokolade" : Me.PZFeld(20, 5) = "15"
                Me.PZFeld(21, 0) = "38" : Me.PZFeld(21, 1) = "CHOg" : Me.PZFeld(21, 2) = "CHOl" : Me.PZFeld(21, 3) = "Schokolade" : Me.PZFeld(21, 4) = "Schokolade" : Me.PZFeld(21, 5) = "15"
                Me.PZFeld(22, 0) = "39" : Me.PZFeld(22, 1) = "COM" : Me.PZFeld(22, 2) = "COM" : Me.PZFeld(22, 3) = "ChocoMilk" : Me.PZFeld(22, 4) = "ChocoMilk" : Me.PZFeld(22, 5) = "38"
                Me.PZFeld(23, 0) = "40" : Me.PZFeld(23, 1) = "COMg" : Me.PZFeld(23, 2) = "COMl" : Me.PZFeld(23, 3) = "ChocoMilk" : Me.PZFeld(23, 4) = "ChocoMilk" : Me.PZFeld(23, 5) = "38"
                Me.PZFeld(24, 0) = "41" : Me.PZFeld(24, 1) = "MIL" : Me.PZFeld(24, 2) = "MIL" : Me.PZFeld(24, 3) = "Milch" : Me.PZFeld(24, 4) = "Milch" : Me.PZFeld(24, 5) = "48"
                Me.PZFeld(25, 0) = "42" : Me.PZFeld(25, 1) = "MILg" : Me.PZFeld(25, 2) = "MILl" : Me.PZFeld(25, 3) = "Milch" : Me.PZFeld(25, 4) = "Milch" : Me.PZFeld(25, 5) = "48"

                ' The Cap.Spez. pairs take codes 43 to 46. The codes 45 and 46 that Variante3201
                ' and Variante8405 give to their cold-water rows belong here to CSP2 and CS2g.
                Me.PZFeld(26, 0) = "43" : Me.PZFeld(26, 1) = "CSP1" : Me.PZFeld(26, 2) = "CSP1" : Me.PZFeld(26, 3) = "Cap.Spez." : Me.PZFeld(26, 4) = "Cap.Spez." : Me.PZFeld(26, 5) = "30"
                Me.PZFeld(27, 0) = "44" : Me.PZFeld(27, 1) = "CS1g" : Me.PZFeld(27, 2) = "CS1l" : Me.PZFeld(27, 3) = "Cap.Spez." : Me.PZFeld(27, 4) = "Cap.Spez." : Me.PZFeld(27, 5) = "30"
                Me.PZFeld(28, 0) = "45" : Me.PZFeld(28, 1) = "CSP2" : Me.PZFeld(28, 2) = "CSP2" : Me.PZFeld(28, 3) = "Cap.Spez." : Me.PZFeld(28, 4) = "Cap.Spez." : Me.PZFeld(28, 5) = "30"
                Me.PZFeld(29, 0) = "46" : Me.PZFeld(29, 1) = "CS2g" : Me.PZFeld(29, 2) = "CS2l" : Me.PZFeld(29, 3) = "Cap.Spez." : Me.PZFeld(29, 4) = "Cap.Spez." : Me.PZFeld(29, 5) = "30"

                Me.PZFeld(30, 0) = "33" : Me.PZFeld(30, 1) = "MAC" : Me.PZFeld(30, 2) = "MAC" : Me.PZFeld(30, 3) = "Macchiato" : Me.PZFeld(30, 4) = "Macchiato" : Me.PZFeld(30, 5) = "25"
                Me.PZFeld(31, 0) = "34" : Me.PZFeld(31, 1) = "MACg" : Me.PZFeld(31, 2) = "MACl" : Me.PZFeld(31, 3) = "Macchiato" : Me.PZFeld(31, 4) = "Macchiato" : Me.PZFeld(31, 5) = "25"

                ' HW and BE keep codes 47 and 48 as in the other variants, which places them in
                ' the last two rows of this 34-row table.
                Me.PZFeld(32, 0) = "47" : Me.PZFeld(32, 1) = "HW" : Me.PZFeld(32, 2) = "HW" : Me.PZFeld(32, 3) = "H.-Wasser" : Me.PZFeld(32, 4) = "H.-Wasser" : Me.PZFeld(32, 5) = "17"
                Me.PZFeld(33, 0) = "48" : Me.PZFeld(33, 1) = "BE" : Me.PZFeld(33, 2) = "GOB" : Me.PZFeld(33, 3) = "BECHER" : Me.PZFeld(33, 4) = "BECHER" : Me.PZFeld(33, 5) = "18"

                ' Same two-row shape as the other variants: the cold-water table is always (1, 5),
                ' two rows of six columns.
                ReDim Me.PZFeld_Kalt(1, 5)
                ' The cold-water codes here are 41 and 42, which PZFeld rows 24 and 25 also use
                ' for MIL and MILg. Column 0 is unique only within one array in this class, so a
                ' reader matching a code must know which of the two tables it is searching.
                Me.PZFeld_Kalt(0, 0) = "41" : Me.PZFeld_Kalt(0, 1) = "KW" : Me.PZFeld_Kalt(0, 2) = "KW" : Me.PZFeld_Kalt(0, 3) = "st.Wasser" : Me.PZFeld_Kalt(0, 4) = "st.Wasser" : Me.PZFeld_Kalt(0, 5) = "23"
                Me.PZFeld_Kalt(1, 0) = "42" : Me.PZFeld_Kalt(1, 1) = "CO2W" : Me.PZFeld_Kalt(1, 2) = "CO2W" : Me.PZFeld_Kalt(1, 3) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 4) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class

    End Class

#End Region ' CVT

#Region " CFS "

    ''' <summary>
    ''' Classe contenant des tables pour stocker les boutons (valeurs paramétriques XXX) communs à toutes les évolutions de la machine
    ''' ainsi que des méthodes pour récupérer ou manipuler les valeurs de ces boutons
    ''' </summary>
    ''' <remarks>Le constructeur de la classe CFS initialise la table commune. 
    ''' Les différentes classes Varianteapossèdent une valeur paramétrique qui leur est propre.</remarks>
    Partial Public Class FixedSelections

        ''' <summary>
        ''' A Const is implicitly Shared and compiled into each caller as the literal 18. Reading it
        ''' needs no instance and does not run the shared constructor below.
        ''' </summary>
        Public Const MAXANZMOTORE As Byte = 18

        ''' <summary>Table des valeurs paramétriques = XXX de boutons </summary>
        Public Shared SelectionCodeTable(,) As String

        ''' <summary>
        ''' Plage de valeurs de chaque bouton :
        ''' valeur paramétrique XXX, XXx_long, XXx_short, XXX * MultiLing, XXX * MultiLing, jeu de caractères à afficher
        ''' </summary>
        Shared Sub New()

            'Table des valeurs fixes de programme : Ajouter ici à droite des lignes le jeu de caractères à afficher dans les zones de textes
            ReDim SelectionCodeTable(14, 5)
            ' Shared Sub New runs once per application domain, before the first FixedSelections
            ' instance or the first access to a Shared member such as SelectionCodeTable. Creating
            ' a nested Variante8405 does not run it. ReDim (14, 5) gives 15 rows of 6 strings.
            ' Unlike the variant tables, columns 3 and 4 differ here: column 3 holds German text
            ' and column 4 English text, as in Zucker and Sugar.
            SelectionCodeTable(0, 0) = "1" : SelectionCodeTable(0, 1) = "ZU" : SelectionCodeTable(0, 2) = "SU" : SelectionCodeTable(0, 3) = "Zucker" : SelectionCodeTable(0, 4) = "Sugar" : SelectionCodeTable(0, 5) = "2"
            SelectionCodeTable(1, 0) = "2" : SelectionCodeTable(1, 1) = "WE" : SelectionCodeTable(1, 2) = "WH" : SelectionCodeTable(1, 3) = "Weisser" : SelectionCodeTable(1, 4) = "Whitener" : SelectionCodeTable(1, 5) = "3"
            ' The >> and << rows use the same label in columns 1 and 2, so only columns 0, 3, 4
            ' and 5 tell them apart from each other.
            SelectionCodeTable(2, 0) = "3" : SelectionCodeTable(2, 1) = ">>" : SelectionCodeTable(2, 2) = ">>" : SelectionCodeTable(2, 3) = "Stärker" : SelectionCodeTable(2, 4) = "Stronger" : SelectionCodeTable(2, 5) = "4"
            SelectionCodeTable(3, 0) = "4" : SelectionCodeTable(3, 1) = "STK" : SelectionCodeTable(3, 2) = "STK" : SelectionCodeTable(3, 3) = "Stick" : SelectionCodeTable(3, 4) = "Stick" : SelectionCodeTable(3, 5) = "5"
            SelectionCodeTable(4, 0) = "5" : SelectionCodeTable(4, 1) = "Kanne" : SelectionCodeTable(4, 2) = "POT" : SelectionCodeTable(4, 3) = "Kannenwahl" : SelectionCodeTable(4, 4) = "Pot" : SelectionCodeTable(4, 5) = "6"
            SelectionCodeTable(5, 0) = "6" : SelectionCodeTable(5, 1) = "<<" : SelectionCodeTable(5, 2) = "<<" : SelectionCodeTable(5, 3) = "Schwächer" : SelectionCodeTable(5, 4) = "Weaker" : SelectionCodeTable(5, 5) = "7"
            SelectionCodeTable(6, 0) = "7" : SelectionCodeTable(6, 1) = "ST" : SelectionCodeTable(6, 2) = "ST" : SelectionCodeTable(6, 3) = "Start" : SelectionCodeTable(6, 4) = "Start" : SelectionCodeTable(6, 5) = "8"
            ' Columns 1 and 2 need not share a root: KBE and NCU are the two labels of one row, so
            ' code that pairs labels must read both columns rather than derive one from the other.
            SelectionCodeTable(7, 0) = "8" : SelectionCodeTable(7, 1) = "KBE" : SelectionCodeTable(7, 2) = "NCU" : SelectionCodeTable(7, 3) = "Becher Storno" : SelectionCodeTable(7, 4) = "No cup" : SelectionCodeTable(7, 5) = "9"
            SelectionCodeTable(8, 0) = "9" : SelectionCodeTable(8, 1) = "MOZW" : SelectionCodeTable(8, 2) = "+MOC" : SelectionCodeTable(8, 3) = "Mokkazuwahl" : SelectionCodeTable(8, 4) = "Add mocca" : SelectionCodeTable(8, 5) = "10"
            SelectionCodeTable(9, 0) = "10" : SelectionCodeTable(9, 1) = "ZU>>" : SelectionCodeTable(9, 2) = "SU>>" : SelectionCodeTable(9, 3) = "Zucker steppen" : SelectionCodeTable(9, 4) = "Step sugar" : SelectionCodeTable(9, 5) = "11"
            SelectionCodeTable(10, 0) = "11" : SelectionCodeTable(10, 1) = "WE>>" : SelectionCodeTable(10, 2) = "WH>>" : SelectionCodeTable(10, 3) = "Weisser steppen" : SelectionCodeTable(10, 4) = "Step whitener" : SelectionCodeTable(10, 5) = "12"
            ' Through row 10, column 5 is always column 0 plus one (code 1 gives 2, code 11 gives
            ' 12). Rows 11, 12 and 14 break this with 36, 46 and 49, so column 5 cannot be
            ' computed from column 0.
            SelectionCodeTable(11, 0) = "12" : SelectionCodeTable(11, 1) = "UM1" : SelectionCodeTable(11, 2) = "UM1" : SelectionCodeTable(11, 3) = "Umschalt 1" : SelectionCodeTable(11, 4) = "Chr over 1" : SelectionCodeTable(11, 5) = "36"
            SelectionCodeTable(12, 0) = "13" : SelectionCodeTable(12, 1) = "NOZU" : SelectionCodeTable(12, 2) = "NOSU" : SelectionCodeTable(12, 3) = "Abwahl Zucker" : SelectionCodeTable(12, 4) = "No sugar" : SelectionCodeTable(12, 5) = "46"
            ' Row 13 jumps to code 79 and has 79 in column 5 as well. Codes 14 to 78 are absent
            ' here, and the product codes 15 to 48 of the variant tables fall in that gap, so
            ' common and product codes never coincide.
            SelectionCodeTable(13, 0) = "79" : SelectionCodeTable(13, 1) = "CD1" : SelectionCodeTable(13, 2) = "CD1" : SelectionCodeTable(13, 3) = "Becherwerk 1" : SelectionCodeTable(13, 4) = "Cup dispenser 1" : SelectionCodeTable(13, 5) = "79"
            ' Because the table is Public Shared, any assignment to it changes it for every
            ' reader, and since the shared constructor never runs again there is no built-in way
            ' to restore these values.
            SelectionCodeTable(14, 0) = "80" : SelectionCodeTable(14, 1) = "UM2" : SelectionCodeTable(14, 2) = "UM2" : SelectionCodeTable(14, 3) = "Umschalt 2" : SelectionCodeTable(14, 4) = "Chr over 2" : SelectionCodeTable(14, 5) = "49"

        End Sub

        ''' <summary>
        ''' Classe CFS : CFS Variante 8405/DM 35 = 28 boutons dans la colonne 0
        ''' </summary>
        Public Class Variante8405

            ''' <summary>
            ''' Per-instance public arrays, as in the other variants. The outer class's shared table
            ''' is not copied into them.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

            Sub New()

                ' 28 rows, indices 0 to 27. Assigning row 28 without raising this bound throws
                ' IndexOutOfRangeException.
                ReDim Me.PZFeld(27, 5)
                'Auswahl:
                Me.PZFeld(0, 0) = "15" : Me.PZFeld(0, 1) = "CAF1" : Me.PZFeld(0, 2) = "COF1" : Me.PZFeld(0, 3) = "Kaffee" : Me.PZFeld(0, 4) = "Kaffee" : Me.PZFeld(0, 5) = "13"
                Me.PZFeld(1, 0) = "16" : Me.PZFeld(1, 1) = "CA1g" : Me.PZFeld(1, 2) = "CO1l" : Me.PZFeld(1, 3) = "Kaffee" : Me.PZFeld(1, 4) = "Kaffee" : Me.PZFeld(1, 5) = "13"
                Me.PZFeld(2, 0) = "17" : Me.PZFeld(2, 1) = "CAF2" : Me.PZFeld(2, 2) = "COF2" : Me.PZFeld(2, 3) = "Kaffee" : Me.PZFeld(2, 4) = "Kaffee" : Me.PZFeld(2, 5) = "14"
                Me.PZFeld(3, 0) = "18" : Me.PZFeld(3, 1) = "CA2g" : Me.PZFeld(3, 2) = "CO2l" : Me.PZFeld(3, 3) = "Kaffee" : Me.PZFeld(3, 4) = "Kaffee" : Me.PZFeld(3, 5) = "14"
                Me.PZFeld(4, 0) = "19" : Me.PZFeld(4, 1) = "ESP" : Me.PZFeld(4, 2) = "ESP" : Me.PZFeld(4, 3) = "Espresso" : Me.PZFeld(4, 4) = "Espresso" : Me.PZFeld(4, 5) = "37"
                Me.PZFeld(5, 0) = "20" : Me.PZFeld(5, 1) = "ESPg" : Me.PZFeld(5, 2) = "ESPl" : Me.PZFeld(5, 3) = "Espresso" : Me.PZFeld(5, 4) = "Espresso" : Me.PZFeld(5, 5) = "37"
                ' Cafe au lait sits here at codes 23 and 24 in rows 6 and 7, while ESCO takes 21
                ' and 22 in rows 14 and 15, so row order again differs from code order.
                Me.PZFeld(6, 0) = "23" : Me.PZFeld(6, 1) = "CAL" : Me.PZFeld(6, 2) = "CAL" : Me.PZFeld(6, 3) = "Cafe au l." : Me.PZFeld(6, 4) = "Cafe au l." : Me.PZFeld(6, 5) = "21"
                Me.PZFeld(7, 0) = "24" : Me.PZFeld(7, 1) = "CALg" : Me.PZFeld(7, 2) = "CALl" : Me.PZFeld(7, 3) = "Cafe au l." : Me.PZFeld(7, 4) = "Cafe au l." : Me.PZFeld(7, 5) = "21"
                Me.PZFeld(8, 0) = "25" : Me.PZFeld(8, 1) = "CAP1" : Me.PZFeld(8, 2) = "CAP1" : Me.PZFeld(8, 3) = "Cappuccino" : Me.PZFeld(8, 4) = "Cappuccino" : Me.PZFeld(8, 5) = "20"
                Me.PZFeld(9, 0) = "26" : Me.PZFeld(9, 1) = "CP1g" : Me.PZFeld(9, 2) = "CP1l" : Me.PZFeld(9, 3) = "Cappuccino" : Me.PZFeld(9, 4) = "Cappuccino" : Me.PZFeld(9, 5) = "20"
                Me.PZFeld(10, 0) = "27" : Me.PZFeld(10, 1) = "CAP2" : Me.PZFeld(10, 2) = "CAP2" : Me.PZFeld(10, 3) = "Cappuccino" : Me.PZFeld(10, 4) = "Cappuccino" : Me.PZFeld(10, 5) = "20"
                Me.PZFeld(11, 0) = "28" : Me.PZFeld(11, 1) = "CP2g" : Me.PZFeld(11, 2) = "CP2l" : Me.PZFeld(11, 3) = "Cappuccino" : Me.PZFeld(11, 4) = "Cappuccino" : Me.PZFeld(11, 5) = "20"
                Me.PZFeld(12, 0) = "29" : Me.PZFeld(12, 1) = "CAP3" : Me.PZFeld(12, 2) = "CAP3" : Me.PZFeld(12, 3) = "Cappuccino" : Me.PZFeld(12, 4) = "Cappuccino" : Me.PZFeld(12, 5) = "20"
                Me.PZFeld(13, 0) = "30" : Me.PZFeld(13, 1) = "CP3g" : Me.PZFeld(13, 2) = "CP3l" : Me.PZFeld(13, 3) = "Cappuccino" : Me.PZFeld(13, 4) = "Cappuccino" : Me.PZFeld(13, 5) = "20"
                Me.PZFeld(14, 0) = "21" : Me.PZFeld(14, 1) = "ESCO" : Me.PZFeld(14, 2) = "EXCO" : Me.PZFeld(14, 3) = "Esp.Choc" : Me.PZFeld(14, 4) = "Esp.Choc" : Me.PZFeld(14, 5) = "39"
                Me.PZFeld(15, 0) = "22" : Me.PZFeld(15, 1) = "ESCg" : Me.PZFeld(15, 2) = "EXCl" : Me.PZFeld(15, 3) = "Esp.Choc" : Me.PZFeld(15, 4) = "Esp.Choc" : Me.PZFeld(15, 5) = "39"
                ' Only one Cap.Spez. pair exists here, at codes 35 and 36. In Variante5201 those
                ' codes belong to AMI and AMIg, showing again that a code means different buttons
                ' in different variants.
                Me.PZFeld(16, 0) = "35" : Me.PZFeld(16, 1) = "CSP1" : Me.PZFeld(16, 2) = "CSP1" : Me.PZFeld(16, 3) = "Cap.Spez." : Me.PZFeld(16, 4) = "Cap.Spez." : Me.PZFeld(16, 5) = "30"
                Me.PZFeld(17, 0) = "36" : Me.PZFeld(17, 1) = "CS1g" : Me.PZFeld(17, 2) = "CS1l" : Me.PZFeld(17, 3) = "Cap.Spez." : Me.PZFeld(17, 4) = "Cap.Spez." : Me.PZFeld(17, 5) = "30"
                Me.PZFeld(18, 0) = "33" : Me.PZFeld(18, 1) = "COM" : Me.PZFeld(18, 2) = "COM" : Me.PZFeld(18, 3) = "ChocoMilk" : Me.PZFeld(18, 4) = "ChocoMilk" : Me.PZFeld(18, 5) = "38"
                Me.PZFeld(19, 0) = "34" : Me.PZFeld(19, 1) = "COMg" : Me.PZFeld(19, 2) = "COMl" : Me.PZFeld(19, 3) = "ChocoMilk" : Me.PZFeld(19, 4) = "ChocoMilk" : Me.PZFeld(19, 5) = "38"
                Me.PZFeld(20, 0) = "31" : Me.PZFeld(20, 1) = "CHOC" : Me.PZFeld(20, 2) = "CHOC" : Me.PZFeld(20, 3) = "Schokolade" : Me.PZFeld(20, 4) = "Schokolade" : Me.PZFeld(20, 5) = "15"
                Me.PZFeld(21, 0) = "32" : Me.PZFeld(21, 1) = "CHOg" : Me.PZFeld(21, 2) = "CHOl" : Me.PZFeld(21, 3) = "Schokolade" : Me.PZFeld(21, 4) = "Schokolade" : Me.PZFeld(21, 5) = "15"
                ' Among the tables filled in this file, tea and soup (codes 37 to 40) appear only
                ' in this variant. Their column 5 values 31 and 16 occur in no other table here.
                Me.PZFeld(22, 0) = "37" : Me.PZFeld(22, 1) = "TEE1" : Me.PZFeld(22, 2) = "TEA1" : Me.PZFeld(22, 3) = "Tee" : Me.PZFeld(22, 4) = "Tee" : Me.PZFeld(22, 5) = "31"
                Me.PZFeld(23, 0) = "38" : Me.PZFeld(23, 1) = "TE1g" : Me.PZFeld(23, 2) = "TE1l" : Me.PZFeld(23, 3) = "Tee" : Me.PZFeld(23, 4) = "Tee" : Me.PZFeld(23, 5) = "31"
                Me.PZFeld(24, 0) = "39" : Me.PZFeld(24, 1) = "BOU" : Me.PZFeld(24, 2) = "SOUP" : Me.PZFeld(24, 3) = "Suppe" : Me.PZFeld(24, 4) = "Suppe" : Me.PZFeld(24, 5) = "16"
                Me.PZFeld(25, 0) = "40" : Me.PZFeld(25, 1) = "BOUg" : Me.PZFeld(25, 2) = "SOUl" : Me.PZFeld(25, 3) = "Suppe" : Me.PZFeld(25, 4) = "Suppe" : Me.PZFeld(25, 5) = "16"
                ' The codes used in this PZFeld are 15 to 40 plus 47 and 48, 28 values in all,
                ' each used exactly once.
                Me.PZFeld(26, 0) = "47" : Me.PZFeld(26, 1) = "HW" : Me.PZFeld(26, 2) = "HW" : Me.PZFeld(26, 3) = "H.-Wasser" : Me.PZFeld(26, 4) = "H.-Wasser" : Me.PZFeld(26, 5) = "17"
                Me.PZFeld(27, 0) = "48" : Me.PZFeld(27, 1) = "BE" : Me.PZFeld(27, 2) = "GOB" : Me.PZFeld(27, 3) = "BECHER" : Me.PZFeld(27, 4) = "BECHER" : Me.PZFeld(27, 5) = "18"

                ' The cold-water codes 45 and 46 match Variante3201 and are absent from this
                ' class's PZFeld, so here, unlike Variante5201, a code identifies one row across
                ' both arrays.
                ReDim Me.PZFeld_Kalt(1, 5)
                Me.PZFeld_Kalt(0, 0) = "45" : Me.PZFeld_Kalt(0, 1) = "KW" : Me.PZFeld_Kalt(0, 2) = "KW" : Me.PZFeld_Kalt(0, 3) = "st.Wasser" : Me.PZFeld_Kalt(0, 4) = "st.Wasser" : Me.PZFeld_Kalt(0, 5) = "23"
                Me.PZFeld_Kalt(1, 0) = "46" : Me.PZFeld_Kalt(1, 1) = "CO2W" : Me.PZFeld_Kalt(1, 2) = "CO2W" : Me.PZFeld_Kalt(1, 3) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 4) = "CO2-Wasser" : Me.PZFeld_Kalt(1, 5) = "50"

            End Sub

        End Class

        ''' <summary>
        ''' Classe CFS : CFS Variante 8406/Arianna = ?? boutons dans la colonne 0
        ''' </summary>
        Partial Class Variante8406

            ''' <summary>
            ''' Only the two array fields are declared in this block. On a new instance both hold
            ''' Nothing until something assigns them, so indexing them before then throws
            ''' NullReferenceException.
            ''' </summary>
            Public PZFeld(,) As String
            Public PZFeld_Kalt(,) As String

        End Class

    End Class

#End Region ' CFS

#End Region ' Méthodes publiques

End Class
