''' <summary>
''' Holds per-machine lookup tables for mixers, dosing motors, brewers and valves. Each nested class
''' exposes one public instance field, Motortab, a rectangular String array whose rows all have
''' eight columns. Column 0 is a group name, column 1 a three-digit code, column 2 a #-prefixed tag,
''' columns 3 and 4 German and English labels, and columns 5 to 7 zero-padded numeric strings. The
''' classes share no declared base type, so a caller picks one by type and reads its Motortab, and
''' each New builds a fresh array, so edits stay in that instance. Every table has rows 017 #DUM and
''' 028 #HWAT.
''' </summary>
Public Class HGMotortab

    ' CIS-Motortabelle
    Public Class CisMotore1
        ''' <summary>
        ''' 37 rows: mixers 000 to 008, motors 009 to 016, warm valves 020 to 028, dummies 017 to
        ''' 019 and cold valves 067 to 074. Rows are therefore not sorted by code, and the DUMMYS
        ''' block sits between the warm and cold valves. Codes are distinct here but tags are not:
        ''' #CAF1 occurs in MIXER, MOTORE, VENTILE WARM and VENTILE KALT rows, so a search needs
        ''' group plus tag, or the code. The numbers are strings and are not ascending: Motortab(13,
        ''' 6) is "060" and Motortab(13, 7) is "029". Convert them before comparing or doing
        ''' arithmetic.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffee 1", "Mixer Coffee 1", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "010", "119", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "010", "119", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "010", "119", "100"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffee 1", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "010", "025", "038"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "010", "020", "072"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Kaffee 1", "Valve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "114", "100"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "114", "100"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "114", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "114", "100"}}
    End Class


    ' Bei CISW2-Automaten: CappuccinoSpezial=Topping, Weisser=Whitener
    Public Class CisMotore2
        ''' <summary>
        ''' Same 37 rows in the same order as CisMotore1, so a given index reaches the same code in
        ''' both tables. Two things differ. The #TOP tag becomes #CPS on codes 005, 014, 025 and
        ''' 072. Water mixer 008 carries 000, 000, 000 instead of 010, 119, 100. A search for #TOP
        ''' here therefore finds nothing. Both label columns read Cappuccino Spezial, so an English
        ''' label search for Topping also comes back empty.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffee 1", "Mixer Coffee 1", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#CPS", "Mixer Cappuccino Spezial", "Mixer Cappuccino Spezial", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "010", "119", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "010", "119", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffee 1", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#CPS", "Cappuccino Spezial", "Cappuccino Spezial", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "010", "025", "038"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "010", "020", "072"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Kaffee 1", "Valve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#CPS", "Ventil Cappuccino Spezial", "Valve Cappuccino Spezial", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "114", "100"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "114", "100"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#CPS", "Kaltventil Cappuccino Spezial", "Coldvalve Cappuccino Spezial", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "114", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "114", "100"}}
    End Class


    ' CVTS -Motortabelle (minimaler Satz, nur die zwingend notwendigen Motoren)
    Public Class CvtMotore1
        ''' <summary>
        ''' 38 rows with a BRUHER group and gaps in the code run. MIXER lacks 005. MOTORE lacks 014
        ''' but adds 999 tagged #SUG2. Warm valves lack 025 but add 031 #KWAT and 047 #KWAT2. Cold
        ''' valves lack 072. Because of the gaps, positions do not line up with CisMotore1: index 5
        ''' is MIXER 006 here but MIXER 005 there, so code must search by value. Code 056 appears
        ''' twice, once per coffee tag, so a top-down scan by code alone stops at the #CAF1 brewer
        ''' row. Sugar and whitener mixers use 000, 035, 100.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "075", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "050", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' Bei CVTW2-Automaten: CappuccinoSpezial=Topping, Weisser=Whitener
    Public Class CvtMotore2
        ''' <summary>
        ''' Like CvtMotore1, but the topping slot is present and sugar is thinned out. MIXER has 005
        ''' #TOP but no 006, warm valves have 025 #TOP but no 026, 031 or 047, and cold valves have
        ''' 072 but no 073. #SUG remains only on MOTORE 015, alongside #SUG2 on MOTORE 999, so a
        ''' search for #SUG among MIXER or valve rows returns nothing. Brewer code 056 is duplicated
        ''' per coffee tag. Row positions differ from both CvtMotore1 and CisMotore1; index 5 here
        ''' is MIXER 005 #TOP.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "075", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' CVTS -Motortabelle mit ausheizbarem Kaffeeproduktvorrat (rechte Seite auf VAP0800-Platine)
    Public Class CvtKPMotore
        ''' <summary>
        ''' 41 rows. Codes 004, 013, 024 and 071 carry the tag #UNI where CvtMotore1 uses #BOU.
        ''' There is no 999 #SUG2 motor and no cold-water valve 031 or 047. MIXER 006 is absent
        ''' while motor 015 and warm valve 026 keep #SUG. Cold valves open with 029 and 030, both
        ''' tagged #MIL, then 036 #DPF. Group plus tag is not unique here, and only the code
        ''' separates the two milk rows. In CftMotore, codes 029 and 030 are warm rows #BOI and
        ''' #MEM, so a code means something only together with its table.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#UNI", "Mixer UNI", "Mixer UNI", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#UNI", "UNI", "UNI", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "075", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#UNI", "Ventil UNI", "Valve UNI", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "050", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                       {"VENTILE KALT", "030", "#MIL", "Kompressor", "Squeezer", "000", "000", "100"}, _
                                       {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#UNI", "Kaltventil UNI", "Coldvalve UNI", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' HBU-Motortabelle
    Public Class HBUMotore
        ''' <summary>
        ''' 43 rows, tied with HBUMotore_MS2012 as the largest tables. It holds the CvtMotore1 rows
        ''' plus warm valve 025 #TOP, bypass 038 #BYP, and cold rows 029 #MIL, 030 #MIL and 036
        ''' #DPF. #TOP has only that warm valve row, with no mixer or motor beside it. Motor 009
        ''' ends in 100 where CvtMotore1 has 050; the other shared rows carry the same numbers.
        ''' Group, tag and code still do not pick one row by themselves: 056 is duplicated across
        ''' coffee tags, and two VENTILE KALT rows share #MIL.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee", "010", "030", "100"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "075", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "050", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                       {"VENTILE KALT", "030", "#MIL", "Kompressor", "Squeezer", "000", "000", "100"}, _
                                       {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    'HBU-Motortabelle MS042012
    Public Class HBUMotore_MS2012
        ''' <summary>
        ''' Row for row the same 43 rows as HBUMotore, in the same order. The only difference is
        ''' code 030 at index 34, labelled Luftventil / Air valve instead of Kompressor / Squeezer;
        ''' its group, tag #MIL and numbers are unchanged. Index-based access written against
        ''' HBUMotore works here unchanged. A change to any other row has to be made in both tables
        ''' to keep them aligned. Picking that row by its label finds it in only one of the two
        ''' tables, whereas picking it by code 030 works in both.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee", "010", "030", "100"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "075", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "050", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                       {"VENTILE KALT", "030", "#MIL", "Luftventil", "Air valve", "000", "000", "100"}, _
                                       {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class


    ' HPE-Motortabelle V1101
    Public Class HPEMotore_1101
        ''' <summary>
        ''' 19 rows, and the groups are not contiguous. After the DUMMYS block come VENTILE WARM 029
        ''' #MIL, MIXER 030 #MIL and VENTILE KALT 036 #DPF. Collecting a group therefore means
        ''' filtering every row on column 0 rather than reading one run. Codes 020 and 056 each
        ''' appear twice, once for #CAF1 and once for #CAF2, so both coffee tags map to the same
        ''' brewer and valve code. Coffee mixers 000 and 001 carry 060 in column 6, where the later
        ''' HPE tables carry 119.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Espressomühle", "Mixer Coffee 1", "010", "060", "100"}, _
                                        {"MIXER", "001", "#CAF2", "Mixer Kaffeemühle", "Mixer Coffee 2", "010", "060", "100"}, _
                                        {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "050", "100"}, _
                                        {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"MOTORE", "009", "#CAF1", "Espressomühle", "Coffee 1", "010", "030", "100"}, _
                                        {"MOTORE", "010", "#CAF2", "Kaffeemühle", "Coffee 2", "010", "030", "100"}, _
                                        {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                        {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "020", "#CAF2", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "050", "100"}, _
                                        {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "060", "100"}, _
                                        {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                        {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                        {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                        {"VENTILE WARM", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                        {"MIXER", "030", "#MIL", "Luftventil", "Air valve", "000", "000", "100"}, _
                                        {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}}
    End Class

    ' HPE-Motortabelle V2101
    Public Class HPEMotore_2101
        ''' <summary>
        ''' 20 rows. A topping slot tagged #MLT is added on mixer 005, motor 014 and warm valve 025.
        ''' The 029 and 030 #MIL rows found in the 1101, 2102 and 2103 tables are absent, so the
        ''' only row after the dummies is VENTILE KALT 036 #DPF, at index 19. Coffee mixers 000 and
        ''' 001 use 010, 119, 100. Codes 020 and 056 each appear twice, one row per coffee tag, so a
        ''' top-down scan by code alone stops at the #CAF1 row.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Espressomühle", "Mixer Coffee 1", "010", "119", "100"}, _
                                        {"MIXER", "001", "#CAF2", "Mixer Kaffeemühle", "Mixer Coffee 2", "010", "119", "100"}, _
                                        {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "050", "100"}, _
                                        {"MIXER", "005", "#MLT", "Mixer Topping", "Mixer Topping", "010", "050", "100"}, _
                                        {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"MOTORE", "009", "#CAF1", "Espressomühle", "Coffee 1", "010", "030", "100"}, _
                                        {"MOTORE", "010", "#CAF2", "Kaffeemühle", "Coffee 2", "010", "030", "100"}, _
                                        {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                        {"MOTORE", "014", "#MLT", "Topping", "Topping", "010", "030", "050"}, _
                                        {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "020", "#CAF2", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "050", "100"}, _
                                        {"VENTILE WARM", "025", "#MLT", "Ventil Topping", "Valve Topping", "000", "050", "100"}, _
                                        {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "060", "100"}, _
                                        {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                        {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                        {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                        {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}}
    End Class

    ' HPE-Motortabelle V2102
    Public Class HPEMotore_2102
        ''' <summary>
        ''' 22 rows laid out index for index like HPEMotore_2103. The slot on codes 005, 014 and 025
        ''' is tagged #UNI instead of #MLT. Grinder motors 009 and 010 carry 020 in column 6 where
        ''' 2103 carries 030. The labels read Mixer UNI on the mixer but Uni on the motor and valve,
        ''' so a case-sensitive label match misses rows, while the tag stays uniform. Rows 029 #MIL
        ''' (VENTILE WARM) and 030 #MIL (MIXER) follow the dummies, so group membership again needs
        ''' a filter on column 0.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Espressomühle", "Mixer Coffee 1", "010", "119", "100"}, _
                                        {"MIXER", "001", "#CAF2", "Mixer Kaffeemühle", "Mixer Coffee 2", "010", "119", "100"}, _
                                        {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "050", "100"}, _
                                        {"MIXER", "005", "#UNI", "Mixer UNI", "Mixer UNI", "010", "050", "100"}, _
                                        {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"MOTORE", "009", "#CAF1", "Espressomühle", "Coffee 1", "010", "020", "100"}, _
                                        {"MOTORE", "010", "#CAF2", "Kaffeemühle", "Coffee 2", "010", "020", "100"}, _
                                        {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                        {"MOTORE", "014", "#UNI", "Uni", "Uni", "010", "030", "050"}, _
                                        {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "020", "#CAF2", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "050", "100"}, _
                                        {"VENTILE WARM", "025", "#UNI", "Ventil Uni", "Valve Uni", "000", "050", "100"}, _
                                        {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "060", "100"}, _
                                        {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                        {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                        {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                        {"VENTILE WARM", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                        {"MIXER", "030", "#MIL", "Luftventil", "Air valve", "000", "000", "100"}, _
                                        {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}}
    End Class

    ' HPE-Motortabelle V2103
    Public Class HPEMotore_2103
        ''' <summary>
        ''' 22 rows: HPEMotore_2101 with the two #MIL rows inserted between the dummies and the
        ''' steam row. VENTILE WARM 029 sits at index 19, MIXER 030 at index 20 and VENTILE KALT 036
        ''' at index 21. Because of that insertion, index 19 is the steam row in HPEMotore_2101 but
        ''' the milk row here. Tags and numbers of the shared rows match HPEMotore_2101, including
        ''' #MLT on codes 005, 014 and 025.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Espressomühle", "Mixer Coffee 1", "010", "119", "100"}, _
                                        {"MIXER", "001", "#CAF2", "Mixer Kaffeemühle", "Mixer Coffee 2", "010", "119", "100"}, _
                                        {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "050", "100"}, _
                                        {"MIXER", "005", "#MLT", "Mixer Topping", "Mixer Topping", "010", "050", "100"}, _
                                        {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"MOTORE", "009", "#CAF1", "Espressomühle", "Coffee 1", "010", "030", "100"}, _
                                        {"MOTORE", "010", "#CAF2", "Kaffeemühle", "Coffee 2", "010", "030", "100"}, _
                                        {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                        {"MOTORE", "014", "#MLT", "Topping", "Topping", "010", "030", "050"}, _
                                        {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "020", "#CAF2", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "050", "100"}, _
                                        {"VENTILE WARM", "025", "#MLT", "Ventil Topping", "Valve Topping", "000", "050", "100"}, _
                                        {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "060", "100"}, _
                                        {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                        {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                        {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                        {"VENTILE WARM", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                        {"MIXER", "030", "#MIL", "Luftventil", "Air valve", "000", "000", "100"}, _
                                        {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}}
    End Class


    ' HSM-Motortabelle
    Public Class HSMMotore
        ''' <summary>
        ''' 28 rows: the HPEMotore_2103 layout plus sugar and whitener rows on mixers 006 and 007,
        ''' motors 015 and 016, and warm valves 026 and 027. Those added rows carry the CisMotore1
        ''' numbers: mixers 010, 119, 100; motor 015 010, 025, 038; motor 016 010, 020, 072; valves
        ''' 000, 114, 100. Hot water 028 keeps the HPE 000, 060, 100. Because the rows are inserted
        ''' inside their groups, positions shift: motor 009 is index 8 here against index 6 in the
        ''' HPE tables.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Espressomühle", "Mixer Coffee 1", "010", "119", "100"}, _
                                        {"MIXER", "001", "#CAF2", "Mixer Kaffeemühle", "Mixer Coffee 2", "010", "119", "100"}, _
                                        {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "050", "100"}, _
                                        {"MIXER", "005", "#MLT", "Mixer Topping", "Mixer Topping", "010", "050", "100"}, _
                                        {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "010", "119", "100"}, _
                                        {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "010", "119", "100"}, _
                                        {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                        {"MOTORE", "009", "#CAF1", "Espressomühle", "Coffee 1", "010", "030", "100"}, _
                                        {"MOTORE", "010", "#CAF2", "Kaffeemühle", "Coffee 2", "010", "030", "100"}, _
                                        {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                        {"MOTORE", "014", "#MLT", "Topping", "Topping", "010", "030", "050"}, _
                                        {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "010", "025", "038"}, _
                                        {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "010", "020", "072"}, _
                                        {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "020", "#CAF2", "Ventil Brüher", "Valve Brewer", "000", "065", "100"}, _
                                        {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "050", "100"}, _
                                        {"VENTILE WARM", "025", "#MLT", "Ventil Topping", "Valve Topping", "000", "050", "100"}, _
                                        {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "114", "100"}, _
                                        {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "114", "100"}, _
                                        {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "060", "100"}, _
                                        {"VENTILE WARM", "038", "#BYP", "Bypass", "Bypass", "000", "060", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                        {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                        {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                        {"VENTILE WARM", "029", "#MIL", "Milch", "Milk", "000", "040", "054"}, _
                                        {"MIXER", "030", "#MIL", "Luftventil", "Air valve", "000", "000", "100"}, _
                                        {"VENTILE KALT", "036", "#DPF", "Dampf", "Steam", "000", "000", "100"}}
    End Class

    ' SielCupMotore
    Public Class SielCupMotore
        ''' <summary>
        ''' Two rows only, hot-water valve 028 and dummy 017, so GetLength(0) is 2 and
        ''' UBound(Motortab, 1) is 1. There is no MIXER, MOTORE or BRUHER row. A search for a
        ''' product tag such as #CAF1 therefore finds nothing, and a caller must handle the no-match
        ''' result. The hot-water row uses 000, 114, 100, like CisMotore1 and the CVT tables.
        ''' </summary>
        Public Motortab(,) As String = {{"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                        {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}}
    End Class

    ' CVS -Motortabelle
    Public Class CvsMotore
        ''' <summary>
        ''' 42 rows: all nine mixers 000 to 008, brewer 056 duplicated per coffee tag, motors 009 to
        ''' 016 plus 999 #SUG2, warm valves 020 to 028 with cold water 031 and 047, three dummies
        ''' and cold valves 067 to 074. The number sets are mixed. Sugar and whitener mixers use
        ''' 000, 035, 100 as in the CVT tables, while motors 015 and 016 use the CisMotore1 values.
        ''' Warm valves 022 to 025 carry 080 and valves 026 and 027 carry 040, 090, values shared
        ''' with Cvs_TS01Motore only.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "010", "025", "038"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "010", "020", "072"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "080", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "080", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "080", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "080", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "040", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "040", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' Grundtabelle für CVS-TS01-Motore
    Public Class Cvs_TS01Motore
        ''' <summary>
        ''' 32 rows in CvsMotore's order, with identical numbers throughout. Codes 004, 013 and 024
        ''' are tagged #VAN and codes 005, 014 and 025 #CAR, where CvsMotore uses #BOU and #TOP. The
        ''' table ends after one dummy row 017 at index 31, which is also DUMMYS 017 in CvsMotore.
        ''' There is no 018, 019 or VENTILE KALT row, so a search for a cold valve finds nothing.
        ''' Vanilla motor 013 keeps 010, 060, 029, the values other tables give bouillon.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffeemühle", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#VAN", "Mixer Vanille", "Mixer Vanilla", "010", "119", "100"}, _
                                       {"MIXER", "005", "#CAR", "Mixer Karamell", "Mixer Caramel", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer Weisser", "Mixer Whitener", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"BRUHER", "056", "#CAF1", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"BRUHER", "056", "#CAF2", "Brüher", "Brewer", "000", "000", "080"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffeemühle", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#VAN", "Vanille", "Vanilla", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#CAR", "Karamell", "Caramel", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "010", "025", "038"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "010", "020", "072"}, _
                                       {"MOTORE", "999", "#SUG2", "Trockenzucker", "Dry sugar", "000", "020", "032"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Brüher", "Valve Brewer", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "080", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "080", "100"}, _
                                       {"VENTILE WARM", "024", "#VAN", "Ventil Vanille", "Valve Vanilla", "000", "080", "100"}, _
                                       {"VENTILE WARM", "025", "#CAR", "Ventil Karamell", "Valve Caramel", "000", "080", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "040", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil Weisser", "Valve Whitener", "000", "040", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}}
    End Class

    ' CFT-Motortabelle
    Public Class CftMotore
        ''' <summary>
        ''' 41 rows with no BRUHER group, so the two coffee tags resolve to separate motors 009 and
        ''' 010 and separate warm valves 020 and 021. Warm valves run past 028 with 029 #BOI, 030
        ''' #MEM, 031 #KWAT and 047 #KWAT2. Codes 029 and 030 are milk rows in CvtKPMotore and the
        ''' HBU, HPE and HSM tables, so a code needs its table to mean anything. Mixer 007 and valve
        ''' 027 keep the #WHI tag but are labelled ZU-WE / SU-WH, while cold valve 074 reads
        ''' Weisser, so labels are no reliable key.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffee 1", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer ZU-WE", "Mixer SU-WH", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffee 1", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Kaffee 1", "Valve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "050", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil ZU-WE", "Valve SU-WH", "000", "050", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "029", "#BOI", "Boilerpumpe", "boiler pump", "000", "114", "100"}, _
                                       {"VENTILE WARM", "030", "#MEM", "Membranpumpe", "Membran pump", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' CFS-Motortabelle
    Public Class CfsMotore
        ''' <summary>
        ''' Same 41 rows, order, codes, tags and labels as CftMotore; only numbers differ. Sugar and
        ''' whitener warm valves 026 and 027 carry 000, 020, 090 instead of 000, 050, 090.
        ''' Cold-water valves 031 and 047 carry 000, 000, 100 instead of 000, 114, 100. The two
        ''' tables are told apart only by the class chosen. An index valid in one reaches the same
        ''' code in the other: index 23 is warm valve 026 in both.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#CAF1", "Mixer Kaffee 1", "Mixer Coffee", "010", "119", "100"}, _
                                       {"MIXER", "001", "#CAF2", "Mixer Kaffee 2", "Mixer Coffee 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#CAC", "Mixer Kakao", "Mixer Cocoa", "010", "119", "100"}, _
                                       {"MIXER", "003", "#TEA", "Mixer Tee", "Mixer Tea", "010", "119", "100"}, _
                                       {"MIXER", "004", "#BOU", "Mixer Bouillon", "Mixer Bouillon", "010", "119", "100"}, _
                                       {"MIXER", "005", "#TOP", "Mixer Topping", "Mixer Topping", "010", "119", "100"}, _
                                       {"MIXER", "006", "#SUG", "Mixer Zucker", "Mixer Sugar", "000", "035", "100"}, _
                                       {"MIXER", "007", "#WHI", "Mixer ZU-WE", "Mixer SU-WH", "000", "035", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "000", "000", "000"}, _
                                       {"MOTORE", "009", "#CAF1", "Kaffee 1", "Coffee 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#CAF2", "Kaffee 2", "Coffee 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#CAC", "Kakao", "Cocoa", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#TEA", "Tee", "Tea", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#BOU", "Bouillon", "Bouillon", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#TOP", "Topping", "Topping", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#SUG", "Zucker", "Sugar", "000", "010", "050"}, _
                                       {"MOTORE", "016", "#WHI", "Weisser", "Whitener", "000", "010", "060"}, _
                                       {"VENTILE WARM", "020", "#CAF1", "Ventil Kaffee 1", "Valve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE WARM", "021", "#CAF2", "Ventil Kaffee 2", "Valve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE WARM", "022", "#CAC", "Ventil Kakao", "Valve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE WARM", "023", "#TEA", "Ventil Tee", "Valve Tea", "000", "114", "100"}, _
                                       {"VENTILE WARM", "024", "#BOU", "Ventil Bouillon", "Valve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE WARM", "025", "#TOP", "Ventil Topping", "Valve Topping", "000", "114", "100"}, _
                                       {"VENTILE WARM", "026", "#SUG", "Ventil Zucker", "Valve Sugar", "000", "020", "090"}, _
                                       {"VENTILE WARM", "027", "#WHI", "Ventil ZU-WE", "Valve SU-WH", "000", "020", "090"}, _
                                       {"VENTILE WARM", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"VENTILE WARM", "029", "#BOI", "Boilerpumpe", "boiler pump", "000", "114", "100"}, _
                                       {"VENTILE WARM", "030", "#MEM", "Membranpumpe", "Membran pump", "000", "114", "100"}, _
                                       {"VENTILE WARM", "031", "#KWAT", "Kaltwasser", "Cold water", "000", "000", "100"}, _
                                       {"VENTILE WARM", "047", "#KWAT2", "Kaltwasser2", "Cold water 2", "000", "000", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}, _
                                       {"VENTILE KALT", "067", "#CAF1", "Kaltventil Kaffee 1", "Coldvalve Coffee 1", "000", "114", "100"}, _
                                       {"VENTILE KALT", "068", "#CAF2", "Kaltventil Kaffee 2", "Coldvalve Coffee 2", "000", "114", "100"}, _
                                       {"VENTILE KALT", "069", "#CAC", "Kaltventil Kakao", "Coldvalve Cocoa", "000", "114", "100"}, _
                                       {"VENTILE KALT", "070", "#TEA", "Kaltventil Tee", "Coldvalve Tea", "000", "114", "100"}, _
                                       {"VENTILE KALT", "071", "#BOU", "Kaltventil Bouillon", "Coldvalve Bouillon", "000", "114", "100"}, _
                                       {"VENTILE KALT", "072", "#TOP", "Kaltventil Topping", "Coldvalve Topping", "000", "114", "100"}, _
                                       {"VENTILE KALT", "073", "#SUG", "Kaltventil Zucker", "Coldvalve Sugar", "000", "020", "100"}, _
                                       {"VENTILE KALT", "074", "#WHI", "Kaltventil Weisser", "Coldvalve Whitener", "000", "020", "100"}}
    End Class

    ' CIS-Ext-Motortabelle
    Public Class CisExtMotore
        ''' <summary>
        ''' 23 rows using generic tags #PT1 to #PT8 instead of beverage names. Valves use the group
        ''' name VENTILE, not VENTILE WARM or VENTILE KALT, so an exact match on "VENTILE WARM"
        ''' finds no valve here. Motors 009 to 016 cover #PT1 to #PT8, but mixers and valves exist
        ''' only for #PT1 to #PT5, so #PT6 to #PT8 each have a single row. Motor numbers repeat
        ''' CisMotore1's motors code by code; motor 013 is 010, 060, 029 in both. Water mixer 008
        ''' keeps 010, 119, 100.
        ''' </summary>
        Public Motortab(,) As String = {{"MIXER", "000", "#PT1", "Mixer 1", "Mixer 1", "010", "119", "100"}, _
                                       {"MIXER", "001", "#PT2", "Mixer 2", "Mixer 2", "010", "119", "100"}, _
                                       {"MIXER", "002", "#PT3", "Mixer 3", "Mixer 3", "010", "119", "100"}, _
                                       {"MIXER", "003", "#PT4", "Mixer 4", "Mixer 4", "010", "119", "100"}, _
                                       {"MIXER", "004", "#PT5", "Mixer 5", "Mixer 5", "010", "119", "100"}, _
                                       {"MIXER", "008", "#WAT", "Mixer Wasser", "Mixer Water", "010", "119", "100"}, _
                                       {"MOTORE", "009", "#PT1", "Produkt 1", "Product 1", "010", "030", "050"}, _
                                       {"MOTORE", "010", "#PT2", "Produkt 2", "Product 2", "010", "030", "050"}, _
                                       {"MOTORE", "011", "#PT3", "Produkt 3", "Product 3", "010", "030", "050"}, _
                                       {"MOTORE", "012", "#PT4", "Produkt 4", "Product 4", "010", "038", "050"}, _
                                       {"MOTORE", "013", "#PT5", "Produkt 5", "Product 5", "010", "060", "029"}, _
                                       {"MOTORE", "014", "#PT6", "Produkt 6", "Product 6", "010", "030", "050"}, _
                                       {"MOTORE", "015", "#PT7", "Produkt 7", "Product 7", "010", "025", "038"}, _
                                       {"MOTORE", "016", "#PT8", "Produkt 8", "Product 8", "010", "020", "072"}, _
                                       {"VENTILE", "020", "#PT1", "Ventil 1", "Valve 1", "000", "114", "100"}, _
                                       {"VENTILE", "021", "#PT2", "Ventil 2", "Valve 2", "000", "114", "100"}, _
                                       {"VENTILE", "022", "#PT3", "Ventil 3", "Valve 3", "000", "114", "100"}, _
                                       {"VENTILE", "023", "#PT4", "Ventil 4", "Valve 4", "000", "114", "100"}, _
                                       {"VENTILE", "024", "#PT5", "Ventil 5", "Valve 5", "000", "114", "100"}, _
                                       {"VENTILE", "028", "#HWAT", "Heißwasser", "Hot Water", "000", "114", "100"}, _
                                       {"DUMMYS", "017", "#DUM", "Ventil Dummy", "Valve Dummy", "000", "000", "000"}, _
                                       {"DUMMYS", "018", "#VAL1", "Zulaufventil 1", "Valve 1", "000", "000", "000"}, _
                                       {"DUMMYS", "019", "#VAL2", "Zulaufventil 2", "Valve 2", "000", "000", "000"}}
    End Class

End Class
