''' <summary>
''' Maps the five-character status and error codes of the online top-up module to a German or
''' English description. Lookups read the CountryCode field set through SetCountryCode, so call that
''' first to pick the language.
''' </summary>
Public Class OnlinemodulErrorcodes

    ''' <summary>
    ''' One row per code, three columns: 0 is the code, 1 the German text, 2 the English text.
    ''' Because the bounds are given together with the initializer, the initializer must have
    ''' exactly 265 rows of 3 strings, or it will not compile. Adding or removing a row therefore
    ''' also means changing the 264. Each new row needs both texts, because the lookup returns
    ''' column 1 or column 2 as it stands, even if it is empty. Rows need not be sorted, since the
    ''' lookup scans every row. If a code appeared twice, only its first row would ever be returned.
    ''' </summary>
    Dim OlmCodes(,) As String = New String(264, 2) {{"EBPI1", "Pin gefunden, die verkauft, aber noch nicht bestätigt ist", "PIN found, which has been sold but not yet confirmed"}, _
                                                    {"EBPI2", "Keine Antwort vom Server", "Server is not answering"}, _
                                                    {"EBPI3", "Datenformatfehler, Vorgangsnummer kann nicht dekodiert werden", "Data format error, process number cannot be decoded"}, _
                                                    {"EBPI4", "Längeninfo/CRC falsch, Eintrag überspringen", "Length/CRC incorrect, skip entry"}, _
                                                    {"ECTU1", "Tickettext im Flash muß aktualisiert werden", "Update ticket text in the flash"}, _
                                                    {"ECTU2", "Statustext im Flash muß aktualisiert werden", "Update status text in the flash"}, _
                                                    {"EDFP1", "EVS Start Pin Defragmentierung", "EVS start PIN defragmentation"}, _
                                                    {"EDFP2", "Längeninfo/CRC falsch, Eintrag überspringen", "Length/CRC incorrect, skip entry"}, _
                                                    {"EDFT1", "EVS Start Tickettext Defragmentierung", "EVS Start ticket text defragmenation"}, _
                                                    {"EDFT2", "Längeninfo falsch, Eintrag überspringen", "Length incorrect, skip entry"}, _
                                                    {"EDWP1", "EVS Start Pindownload", "EVS Start Pindownload"}, _
                                                    {"EDWP2", "Paket 1 nicht erhalten 1.Versuch", "Package 1 not received 1st attempt"}, _
                                                    {"EDWP3", "Paket 1 nicht erhalten 2.Versuch", "Package 1 not received 2nd attempt"}, _
                                                    {"EDWP4", "Paket 3+4 nicht erhalten 1.Versuch", "Packages 3+4 not received 1st attempt"}, _
                                                    {"EDWP5", "Paket 3+4 nicht erhalten 2.Versuch", "Packages 3+4 not received 2nd attempt"}, _
                                                    {"EDWP6", "keine Direktaufladung und entschlüsselter Codestring ist 'ERROR'", "No direct top-up and decoded codestring is 'ERROR'"}, _
                                                    {"EDWP7", "Entschlüsselter Produkttoken entspricht nicht Anfrage", "Decoded product token not in accordance with request"}, _
                                                    {"EDWP9", "Nach entschlüsseltem Produkttoken kommt ER anstatt CT (Error)", "After decoded product token ER appears instead of CT (Error)"}, _
                                                    {"EDWPA", "Antwortcode ist weder CT noch ER", "Answer code is neither CT nor ER"}, _
                                                    {"EDWPB", "Paket 6 nicht erhalten 1.Versuch", "Package 6 not received 1st attempt"}, _
                                                    {"EDWPC", "Paket 6 nicht erhalten 2.Versuch", "Package 6 not received 2nd attempt"}, _
                                                    {"EFTR1", "EVS Flash Transactionsstart", "EVS Flash start transaction"}, _
                                                    {"EFTR2", "Tokennummer nicht in Bevorratungsliste gefunden, Onlinefallback", "Token number not found in stock list, online fallback"}, _
                                                    {"EFTR3", "Keine unverkauften Token im Flash gefunden, Onlinefallback", "No unsold tokens found in the flash, online fallback"}, _
                                                    {"EFTR4", "Kein Starteintrag gefunden, Flashdatenfehler", "No start entry found, flash data error"}, _
                                                    {"EFTR5", "Kein Tickettext für Token gefunden, Onlinefallback", "No ticket text for token found, online fallback"}, _
                                                    {"EFTR6", "Kein Statustext für Token gefunden, Onlinefallback", "No status text for token found, online fallback"}, _
                                                    {"EFTR7", "Längeninfo/CRC falsch, Eintrag überspringen", "Length/CRC incorrect, skip entry"}, _
                                                    {"EFTR8", "Flashtransaktion(starten)", "Start flash transaction"}, _
                                                    {"EGNP1", "Abbruch, Pindatenspeicher fehlerhaft", "Aborted, incorrect PIN data storage"}, _
                                                    {"EGNP2", "Abbruch, da Verkaufsaufforderung / Anruf von Außen oder PIN-Speicher voll (Defragmentierung nötig)", "Aborted, because of vending request / Call from outside or PIN-storage full (defragmentation required)"}, _
                                                    {"EGPI1", "Token im Flash gefunden, das nicht in aktueller Benutzterliste steht", "Token found in the flash, which is not in the current list"}, _
                                                    {"EGPI2", "Längeninfo/CRC falsch, Eintrag überspringen", "Length/CRC incorrect, skip entry"}, _
                                                    {"EGPI3", "Kein Endeintrag gefunden, Pindatenspeicher fehlerhaft", "Final entry not found, PIN data storage incorrect"}, _
                                                    {"EGTI1", "CRC falsch, Eintrag überspringen", "CRC incorrect, skip entry"}, _
                                                    {"EGTI2", "Längeninfo falsch, Eintrag überspringen", "Length incorrect, skip entry"}, _
                                                    {"EGTI3", "Kein Endeintrag gefunden, Tickettextspeicher fehlerhaft", "Final entry not found, ticket text storage incorrect"}, _
                                                    {"ETRA1", "EVS Start Online-Transaction", "EVS start online-tranaction"}, _
                                                    {"ETRA2", "Paket 1 nicht erhalten 1.Versuch", "Package 1 not received 1st attempt"}, _
                                                    {"ETRA3", "Paket 1 nicht erhalten 2.Versuch", "Package 1 not received 2nd attempt"}, _
                                                    {"ETRA4", "Paket 3+4 nicht erhalten 1.Versuch", "Packages 3+4 not received 1st attempt"}, _
                                                    {"ETRA5", "Paket 3+4 nicht erhalten 2.Versuch", "Packages 3+4 not received 2nd attempt"}, _
                                                    {"ETRA6", "keine Direktaufladung und entschlüsselter Codestring ist 'ERROR'", "No direct top-up and decoded codestring is 'ERROR'"}, _
                                                    {"ETRA7", "Entschlüsselter Produkttoken entspricht nicht Anfrage", "Decoded product token not in accordance with request"}, _
                                                    {"ETRA9", "Nach entschlüsseltem Produkttoken kommt ER anstatt CT (Error)", "After decoded product token ER appears instead of CT (Error)"}, _
                                                    {"ETRAA", "Keine Direktaufladung, Antwortcode ist weder CT noch ER", "No direct top-up, answer code is neither CT nor ER"}, _
                                                    {"ETRAB", "Paket 6 nicht erhalten 1.Versuch", "Package 6 not received 1st attempt"}, _
                                                    {"ETRAC", "Paket 6 nicht erhalten 2.Versuch", "Package 6 not received 2nd attempt"}, _
                                                    {"GALI1", "Ladebetrieb 0 / Pins abholen -> Flash leer, Abholkommando setzen", "Top-up operation 0 / collect PINs -> flash empty, set collect command"}, _
                                                    {"GALI2", "GPRS-Verbindung über Alive gestartet", "Alive function started the GPRS-connection"}, _
                                                    {"GCFU1", "Keine Antwort auf AT-Befehl", "No answer to AT-command"}, _
                                                    {"GDXA1", "Keine Antwort auf 'CTS-ON'- Befehl", "No answer to 'CTS-ON'-command"}, _
                                                    {"GDXA2", "Start ausgehender Anruf", "Start outgoing call"}, _
                                                    {"GDXA3", "Rufnummer nur 5-stellig, ungültig", "Telephone number 5 digits only, invalid"}, _
                                                    {"GEGP1", "IMSI-Abfrage, keine Antwort", "IMSI-inquiry, no answer"}, _
                                                    {"GEGP2", "IMSI-Antwort ungültig", "IMSI-answer invalid"}, _
                                                    {"GGHU1", "Timeout / Moduswechsel", "Timeout / change of mode"}, _
                                                    {"GGHU2", "Keine Antwort auf ATV1", "No answer to ATV1"}, _
                                                    {"GGHU3", "Timeout / Auflegen", "Timeout / Hang up"}, _
                                                    {"GGLO1", "Keine Antwort bei gsm_login", "No answer to gsm_login"}, _
                                                    {"GGPT1", "Keine Antwort auf ATV1", "No answer to ATV1"}, _
                                                    {"GLOG1", "Keine Antwort auf ersten AT-Befehl", "No answer to first AT-command"}, _
                                                    {"GLOG2", "Keine Antwort auf 'Bearer Service'- Befehl", "No answer to 'Bearer Service'-command"}, _
                                                    {"GLOG3", "Keine Antwort auf Clipfreigabe- Befehl", "No answer to Clip release command"}, _
                                                    {"GLOG4", "Momentane Feldstärke", "Instantaneous field strength"}, _
                                                    {"GMEI1", "Modem kann nicht einschalten", "Modem cannot switch on"}, _
                                                    {"GSCH1", "Sendetimeout, Modemspannung fehlt", "Sending timeout, no modem voltage"}, _
                                                    {"GSCH2", "Sendetimeout, Modem aber noch aktiv", "Sending timeout, but modem still active"}, _
                                                    {"GWCO0", "Keine vollständige AT-Antwort", "No complete AT-answer"}, _
                                                    {"GWCO1", "CONNECT erhalten(Textmodus)", "CONNECT received (text mode)"}, _
                                                    {"GWCO2", "CONNECT erhalten(Nummermodus)", "CONNECT received (number mode)"}, _
                                                    {"GWCO3", "NO CARRIER erhalten (Nummermodus)", "NO CARRIER received (number mode)"}, _
                                                    {"GWCO4", "NO DIALTONE erhalten (Textmodus)", "NO DIALTONE received (text mode)"}, _
                                                    {"GWCO5", "NO CARRIER erhalten (Textmodus)", "NO CARRIER received (text mode)"}, _
                                                    {"GWCO6", "BUSY erhalten(Textmodus)", "BUSY received (text mode)"}, _
                                                    {"GWCO7", "Unbekannte AT-Antwort erhalten", "Unknown AT-answer received"}, _
                                                    {"IGIN1", "Lesefehler", "Reading error"}, _
                                                    {"IPIB1", "Schreibfehler", "Writing error"}, _
                                                    {"IPIB2", "Gerät nicht ansprechbar", "Device not available"}, _
                                                    {"LALT1", "Automatische Liste für VMC", "Automatical list for VMC"}, _
                                                    {"LALT2", "Offline Liste", "Offline List"}, _
                                                    {"LALT3", "IC1 Liste", "IC1 List"}, _
                                                    {"LCSV1", "Keine Antwort auf 'CTS-ON'- Befehl", "No answer to 'CTS-ON'-command"}, _
                                                    {"LCSV2", "Clip-Fehler", "Clip-error"}, _
                                                    {"LCSV3", "Befehlsfolge eingehender GSM-Anruf", "Sequenz of instructions from incomming GSM-Call"}, _
                                                    {"LMAI1", "Timeout / Datenübertragung per MDB", "Timeout / Data transfer via MDB"}, _
                                                    {"LMAI2", "Journal unterer Sektor löschen", "Delete journal lower sector"}, _
                                                    {"LMAI3", "Journal oberen Sektor löschen", "Delete journal upper sector"}, _
                                                    {"LMAI4", "Liste1 erhalten", "List1 received"}, _
                                                    {"LMAI5", "VMCUploadtoMDB", "VMCUploadtoMDB"}, _
                                                    {"LMAI6", "Druckerfehler während eines Testverkaufs", "Printer error during test vend"}, _
                                                    {"LMAI7", "Druckerfehler während eines Verkaufs", "Printer error during vending process"}, _
                                                    {"LMAI8", "MDB-Fehler vor Verkauf", "MDB-error prior to vend"}, _
                                                    {"LMAI9", "Druckerfehler vor Verkauf", "Printer error prior to vend"}, _
                                                    {"LMAIA", "Kein soldout zur Steuerung", "No soldout to VMC"}, _
                                                    {"LMAIB", "Maximale Anzahl von Anrufen pro Tag erreicht", "Maximum number of calls per day reached"}, _
                                                    {"LMAIC", "OlmUpload wurde durchgeführt", "OlmUpload was carried out"}, _
                                                    {"LMAID", "Journal ins Flash speichern", "Journal save to flash"}, _
                                                    {"LMAIE", "Liste ins Flash speichern", "List save to flash"}, _
                                                    {"LMAIF", "Flash nach EVADTS-Daten scannen", "Scanning flash for EVADTS-data"}, _
                                                    {"LMAIG", "Servicetaste wurde betätigt", "Moving the service button"}, _
                                                    {"LMAIH", "OLM geht schlafen", "OLM sleeping"}, _
                                                    {"LMAII", "OLM eingeschaltet durch Modem", "Modem turn on the OLM"}, _
                                                    {"LMAIJ", "OLM durch MDB geweckt", "MDB turn on the OLM"}, _
                                                    {"LMAIK", "Druckerabfrage", "Scan the printer"}, _
                                                    {"LMAIL", "Druckanforderung für Aufladecode", "Print request for PIN"}, _
                                                    {"LMAIM", "Druckauftrag für Aufladecode", "Print order for PIN"}, _
                                                    {"LMAIN", "Pins abholen", "Fetch Pins"}, _
                                                    {"LMAIO", "Status für Server bereitstellen und senden", "Prepare status for server and send"}, _
                                                    {"LMAIP", "Ladeumstellung nach Anruf", "Change top-up after call"}, _
                                                    {"LMAIQ", "Diagnose ausführen", "Perform diagnosis"}, _
                                                    {"LMAIR", "Status vom Onlinemodul wird ermittelt und gespeichert", "Online module status is being determined and stored"}, _
                                                    {"LMAIS", "Feldstärke wird abgefragt", "Field strength is being called up"}, _
                                                    {"LMAIT", "Journal wird nach MC5-Feldern durchsucht", "Journal is being searched for MC5 fields"}, _
                                                    {"LMAIU", "Kassenschlusstaste erkannt", "Cashing-up key recognised"}, _
                                                    {"LMAIV", "Abrechnungstaste erkannt", "Accounting key recognised"}, _
                                                    {"LMAIW", "Modem-Uhrzeit holen", "Get Modemtime"}, _
                                                    {"LMAIX", "Befehlsfolge ausgehender GSM-Anruf", "Sequenz of instructions from outgoing GSM-Call"}, _
                                                    {"LOST1", "Nicht im Netz registriert", "Not registered in the net"}, _
                                                    {"LOST2", "Keine Antwort vom Modem auf AT-Befehl", "Modem does not answer to AT-command"}, _
                                                    {"LOST3", "Feldstärke zu gering – unter 5 – höchstens 31", "Field strength too low - under 5 - max. 31"}, _
                                                    {"LSTA1", "Programmstart", "Start program"}, _
                                                    {"LSTA2", "C-Taste hängt, Tasten deaktiviert", "Key C is stuck, keys deactivated"}, _
                                                    {"LSTA3", "E-Taste hängt, Tasten deaktiviert", "Key E is stuck, keys deactivated"}, _
                                                    {"LTIO1", "Basisinitialisierung Flash / EEPROM", "Basic initialization Flash / EEPROM"}, _
                                                    {"LVER1", "Verkauf soldout", "Vend soldout"}, _
                                                    {"LVER2", "2 Verkaufsabbrüche hintereinander", "2 consecutive vends aborted"}, _
                                                    {"LVSH1", "Verkauf gedruckt", "Vend printed"}, _
                                                    {"MTRA1", "Testverkauf, Tür ist offen", " Test vend, door Is open"}, _
                                                    {"MTRA2", "Kein Preis gefunden", "No price found"}, _
                                                    {"MTRA3", "Kein Produkttoken gefunden", "No product token found"}, _
                                                    {"MTRA4", "Kein Provider gefunden", "No provider found"}, _
                                                    {"MMSC1", "Modem-Login fehlgeschlagen", "Modem-login failed"}, _
                                                    {"MMSC2", "Keine gültigen GPRS-Daten", "No valid GPRS-data"}, _
                                                    {"MMSC3", "Verbindung zum DNS-Server fehlgeschlagen", "Connection to DNS-server failed"}, _
                                                    {"MMSC4", "Verbindung zum IP-Server fehlgeschlagen", "Connection to IP-server failed"}, _
                                                    {"MMSC5", "Erfolgreicher Verbindungsaufbau", "Connecting was successful"}, _
                                                    {"MMSC6", "Kein TCP - Connect", "No TCP - Connect"}, _
                                                    {"MMSC7", "Verbindung fehlgeschlagen - Fallback nötig", "Connection disabled - fallback necessary"}, _
                                                    {"MMSC8", "Befehlsfolge GPRS - Anruf", "Sequenz of instructions from GPRS-Call"}, _
                                                    {"MMGT1", "Die URL des Mikrolabservers1", "URL of the Mikrolab server 1"}, _
                                                    {"MMGT2", "Die URL des Mikrolabservers2", "URL of the Mikrolab server 2"}, _
                                                    {"MMGT3", "IP-Adresse erfolgreich ermittelt", "IP-address successfully identified"}, _
                                                    {"MMGT4", "IP-Adresse erfolgreich ermittelt", "IP-address successfully identified"}, _
                                                    {"MMGT5", "IP-Adresse konnte nicht ermittelt werden", "IP-address could not be identified"}, _
                                                    {"ODSC1", "Regelanruf erkannt", "Regular call recognized"}, _
                                                    {"ODSC2", "DEX-Ende erkannt", "DEX-end recognized"}, _
                                                    {"OESC1", "Datum/Uhrzeit erkannt", "Date/time recognized"}, _
                                                    {"OESC2", "Regelanruf1 erkannt", "Regular call 1 recognized"}, _
                                                    {"OESC3", "G85 erkannt", "G85 recognized"}, _
                                                    {"OESC4", "EVADTS-Ende erkannt", "EVADTS-end recognized"}, _
                                                    {"OITX1", "Displaytexte fehlen (leer)", "Display texts missing (empty)"}, _
                                                    {"OITX2", "Quittungstexte für Mikrolab fehlen (leer)", "Receipt texts for Mikrolab missing (empty)"}, _
                                                    {"OITX3", "Falscher Flashinhalt", "Incorrect flash contents"}, _
                                                    {"OKMS1", "Fehler in Kundenmessage", "Error while customer message"}, _
                                                    {"OMRS1", "Modemreset", "Modemreset"}, _
                                                    {"OORS1", "OLMreset", "OLMreset"}, _
                                                    {"ORSC1", "Regelanruf2 erkannt", "Regular call 2 recognized"}, _
                                                    {"OWDG0", "Main-Watchdog", "Main-Watchdog"}, _
                                                    {"OWDG1", "Anruf-Watchdog", "Call-Watchdog"}, _
                                                    {"OWDG2", "Poll-Watchdog", "Poll-Watchdog"}, _
                                                    {"OWDG3", "An-Watchdog", "On-Watchdog"}, _
                                                    {"OWDG4", "Gedruckt-Watchdog", "Printed-Watchdog"}, _
                                                    {"OWDG5", "Ausverkauft-Watchdog", "Soldout-Watchdog"}, _
                                                    {"OWDG6", "Fehlverkaufs-Watchdog", "Faulty vend-Watchdog"}, _
                                                    {"OWDG7", "Kassenschluss-Watchdog", "Cashbox balancing-Watchdog"}, _
                                                    {"OWDG8", "Connected-Watchdog beim Anruf", "Connected-Watchdog during the call"}, _
                                                    {"OWDG9", "Allgemeiner Watchdog", "General Watchdog"}, _
                                                    {"OWDGA", "Uhrzeit-Watchdog von vmc", "Time-Watchdog from vmc"}, _
                                                    {"PFAN1", "Erlaubter Abbruch bei Verkaufsanforderung oder Anruf", "Permitted abortion on vending request or call"}, _
                                                    {"PFAN2", "Allgemeiner UDP - Fehler", "General UDP-error"}, _
                                                    {"PFAN3", "UDP-Längenfehler", "UDP-length incorrect"}, _
                                                    {"PFAN4", "Sende-IP falsch", "Sending-IP incorrect"}, _
                                                    {"PFAN5", "Ziel-IP falsch", "Destination-IP incorrect"}, _
                                                    {"PFAN6", "IP-Checksumme falsch", "IP-Checksum incorrect"}, _
                                                    {"PFAN7", "UDP-Checksumme falsch", "UDP-Checksum incorrect"}, _
                                                    {"PFAN8", "PPP-Checksumme falsch", "PPP-Checksum incorrect"}, _
                                                    {"PFANA", "Paket doppelt erhalten", "Package received twice"}, _
                                                    {"PFANB", "Speicher voll, Paket kann nicht angenommen werden", "Storage full, package cannot be accepted"}, _
                                                    {"PONP1", "Erstes #-Trennzeichen nicht gefunden", "First #-separator not found"}, _
                                                    {"PONP2", "Erstes #-Trennzeichen nicht gefunden / GSM-Fallback", "First #-separator not found / GSM-Fallback"}, _
                                                    {"PONP3", "Timestamp von Folgepaket falsch", "Timestamp of following package incorrect"}, _
                                                    {"PONP4", "Timestamp von Folgepaket falsch / GSM-Fallback", "Timestamp of following package incorrect / GSM-Fallback"}, _
                                                    {"PONP5", "Timestamp kopieren, erstes #-Trennzeichen nicht gefunden", "Copy timestamp, first #-separator not found"}, _
                                                    {"PONP6", "Timestamp kopieren, erstes #-Trennzeichen nicht gefunden / GSM-Fallback", "Copy timestamp, first #-separator not found / GSM-Fallback"}, _
                                                    {"PONP7", "Uhrzeit kopieren, drittes #-Trennzeichen nicht gefunden", "Copy time, third #-separator not found"}, _
                                                    {"PONP8", "Uhrzeit kopieren, drittes #-Trennzeichen nicht gefunden / GSM-Fallback", "Copy time, third #-separator not found / GSM-Fallback"}, _
                                                    {"PONP9", "TerminalID vergleichen, zweites #-Trennzeichen nicht gefunden", "Compare TerminalID, second #-separator not found"}, _
                                                    {"PONPA", "TerminalID vergleichen, zweites #-Trennzeichen nicht gefunden / GSM-Fallback", "Compare TerminalID, second #-separator not found / GSM-Fallback"}, _
                                                    {"PONPB", "TerminalID falsch", "TerminalID incorrect"}, _
                                                    {"PONPC", "TerminalID falsch / GSM - Fallback", "TerminalID incorrect / GSM - Fallback"}, _
                                                    {"PONPD", "Nutzdaten kopieren, drittes #-Trennzeichen nicht gefunden", "Copy utility data, third #-separator not found"}, _
                                                    {"PONPE", "Nutzdaten kopieren, drittes #-Trennzeichen nicht gefunden / GSM-Fallback", "Copy utility data, third #-separator not found / GSM-Fallback"}, _
                                                    {"PONPF", "Nicht erwartetes Paket erhalten", "Unexpected package received"}, _
                                                    {"PONPG", "Nicht erwartetes Paket erhalten / GSM-Fallback", "Unexpected package received / GSM-Fallback"}, _
                                                    {"QCFP1", "Fehler bei Druckerinit", "Error while Printerinit"}, _
                                                    {"QCFP2", "Schrift-CRC unterschiedlich, Schriften werden aktualisiert", "Font-CRC different, fonts are being updated"}, _
                                                    {"QCFP3", "Schriften laden, keine gültige Startantwort", "Load fonts, no valid start answer"}, _
                                                    {"QCFP4", "Schriften laden, keine gültige Endantwort", "Load fonts, no valid end answer"}, _
                                                    {"QCFP5", "CRC-Gegentestfehler", "CRC countercheck error"}, _
                                                    {"QDLF1", "Fehler beim Löschen der LogoFlashbank", "Error while delete the logoFlashbank"}, _
                                                    {"QGPS1", "Papier an Lichtschranke -> freimachen", "Paper at light barrier -> remove"}, _
                                                    {"QGPS2", "Papier immer noch an Lichtschranke, d.h. Schneidwerk defekt", "Paper still at light barrier, i. e. cutter defective"}, _
                                                    {"QGPS3", "Fehler vorhanden + Status", "Error existing + status"}, _
                                                    {"QGSW1", "Fehler beim Abfragen der Druckersoftware", "Error while scanning the printer software"}, _
                                                    {"QLOG1", "Kein Logo vorhanden", "No logo available"}, _
                                                    {"QPDR1", "Spannung am Drucker zu gering", "Voltage on printer to low"}, _
                                                    {"QPDR2", "Keine Rückmeldung vom Drucker", "No acknowledge from the printer"}, _
                                                    {"QPZS1", "PrintzusatzError", "Print add-on error"}, _
                                                    {"QQON1", "Timeout beim Einschalten des Druckers", "Timeout by connecting printer"}, _
                                                    {"QQON2", "Keine Statusantwort des Druckers", "No status answer"}, _
                                                    {"QQON3", "Lichtschrankentest, erster Versuch fehlgeschlagen", "Light barrier test, first attempt failed"}, _
                                                    {"QQON4", "Lichtschrankentest fehlgeschlagen", "Light barrier test failed"}, _
                                                    {"QQUI1", "Es sind falsche Druckdaten im Flash vorhanden", "Incorrect print data in the flash"}, _
                                                    {"QQUI2", "Fehlerhafte Quittung", "Incorrect receipt"}, _
                                                    {"QQUI3", "Aufladecode wurde nicht gedruckt", "Top-up code was not printed"}, _
                                                    {"QQUI4", "Fußtext konnte nicht gedruckt werden", "Footer could not be printed"}, _
                                                    {"SCLC1", "Callbacknummer1 bei Clipkontrolle", "Callback number 1 on clip check"}, _
                                                    {"SCLC2", "Callbacknummer2 bei Clipkontrolle", "Callback number 2 on clip check"}, _
                                                    {"SCLC3", "Callbacknummer2 leer", "Callback number 2 empty"}, _
                                                    {"SCLC4", "eingehende Clip", "Incoming clip"}, _
                                                    {"SCLC5", "Keine eingehende Clip - auflegen", "No incoming clip - hang up"}, _
                                                    {"SCON1", "FlashToVMC-Befehl erhalten", "FlashToVMC-command received"}, _
                                                    {"SCON2", "Eingehende Checksummer stimmt nicht mit der berechneten überein", "Incoming checksum not in accordance with calculated checksum"}, _
                                                    {"SCON3", "gsmtime bei putblock abgelaufen", "gsmtime expired at putblock"}, _
                                                    {"SCON4", "gsmtime bei putdex abgelaufen", "gsmtime expired at putdex"}, _
                                                    {"SCON5", "gsmtime bei getdex abgelaufen", "gsmtime expired at getdex"}, _
                                                    {"SCON6", "gsmtime bei getdex abgelaufen", "gsmtime expired at getdex"}, _
                                                    {"SCON7", "gsmtime beim Anruf abgelaufen", "gsmtime expired during the call"}, _
                                                    {"SCON8", "Start Befehlsverarbeitung", "Start Instruction process"}, _
                                                    {"SKSS1", "MDB-Kassenschluss erfolgreich", "MDB cashing up successful"}, _
                                                    {"SKSS2", "MDB-Kassenschluss nicht erfolgreich", "MDB cashing up not successful"}, _
                                                    {"SLHS1", "HighCRC1-OK", "HighCRC1-OK"}, _
                                                    {"SLHS2", "HighCRC2-OK", "HighCRC2-OK"}, _
                                                    {"SLHS3", "Fehler beim VMC-Upload", "Error by VMC-Upload"}, _
                                                    {"SLVC1", "Keine Verbindung zum MDB", "No connection to the MDB"}, _
                                                    {"SLVC2", "Upload zur Steuerung war erfolgreich", "Upload to VMC was successful"}, _
                                                    {"SLVC3", "Startkennung (0xCA) nicht erhalten", "Start identifier (0xCA) not received"}, _
                                                    {"SLVC4", "Keine erfolgreiche Verbindungsaufnahme (0x0F)", "No successful connection setup (0x0F)"}, _
                                                    {"SLVC5", "3 Uploadversuche fehlgeschlagen", "3 Uploadtries falture"}, _
                                                    {"SLVM1", "loadVMC-MDB-Timeout", "loadVMC-MDB-Timeout"}, _
                                                    {"SLVM2", "Alles in Ordnung, richtige CRC und richtige Antwort", "Everything ok, correct CRC and correct answer"}, _
                                                    {"SLVM3", "Falsche CRC und richtige Antwort", "Incorrect CRC and correct answer"}, _
                                                    {"SLVM4", "CRC falsch und ACK falsch", "CRC incorrect and ACK incorrect"}, _
                                                    {"SLVM5", "Upload war wahrscheinlich nicht in Ordnung", "Upload was probably not ok"}, _
                                                    {"SSER1", "Menuebene 'E'", "Menu level 'E'"}, _
                                                    {"SSER2", "Menuebene 'L'", "Menu level 'L'"}, _
                                                    {"SSER3", "Menuebene 'T'", "Menu level 'T'"}, _
                                                    {"SSER4", "Menuebene 'C'", "Menu level 'C'"}, _
                                                    {"SSER5", "Menuebene 'I'", "Menu level 'I'"}, _
                                                    {"SSER6", "Menuebene 'S'", "Menu level 'S'"}, _
                                                    {"SSER7", "Menuebene 'A'", "Menu level 'A'"}, _
                                                    {"SSER8", "Menuebene 'H'", "Menu level 'H'"}, _
                                                    {"SSER9", "Menuebene 'P'", "Menu level 'P'"}, _
                                                    {"SSERA", "Menuebene 'F'", "Menu level 'F'"}, _
                                                    {"SSERB", "Menuebene 'U'", "Menu level 'U'"}, _
                                                    {"SSERC", "Menuebene 'G'", "Menu level 'G'"}, _
                                                    {"SSERD", "Menuebene 'K'", "Menu level 'K'"}, _
                                                    {"SSERE", "Menuebene 'J'", "Menu level 'J'"}, _
                                                    {"SSERF", "Menuebene 'D'", "Menu level 'D'"}, _
                                                    {"SSET0", "Ladebetrieb auf Mikrolabanbindung", "Top-up operation on Mikrolab connection"}, _
                                                    {"SSET1", "Ladebetrieb auf Transactanbindung", "Top-up operation on Transact connection"}, _
                                                    {"SSET2", "Ladebetrieb auf EVS-Anbindung", "Top-up operation on EVS connection"}, _
                                                    {"SSET3", "Ladebetrieb auf EVS-Anbindung mit Pufferung", "Top-up operation on EVS connection with buffer stocks"}, _
                                                    {"SSUL1", "VMC Upload wird im Flash gespeichert", "VMC Upload being stored in the flash"}}


    ''' <summary>
    ''' Stores the language choice that Errorcodes reads on every later call. The table itself is
    ''' never rebuilt, so the new language applies from the next lookup on.
    ''' </summary>
    Sub SetCountryCode(ByVal newcountryCode As Integer)
        ' Errorcodes only tests this field against COUNTRY_GER, so any other value, known or not,
        ' gives the English texts.
        CountryCode = newcountryCode
        ' culti holds the culture chosen by the If chain below. Each of the three branches assigns
        ' it, so it always has a value once the chain ends. It is local to this Sub and is not
        ' stored in a field. Errorcodes picks its text column from the CountryCode field alone and
        ' does not read this culture.
        Dim culti As System.Globalization.CultureInfo

        ' The test reads the field assigned just above, so it sees the new value. The chain is
        ' checked top down, the first equal constant wins, and the Else takes every remaining
        ' value. A value equal to neither constant lands in the Else and gets the German culture.
        ' For that same value, Errorcodes tests only COUNTRY_GER and returns the English column.
        ' The two choices follow different rules, so keep both in step when a language is added.
        If CountryCode = mycountrycode.COUNTRY_GER Then
            ' CreateSpecificCulture turns the neutral name "de" into a specific German culture,
            ' such as de-DE. A new CultureInfo object is built on every call to SetCountryCode,
            ' and nothing is cached between calls.
            culti = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        ElseIf CountryCode = mycountrycode.COUNTRY_ENG Then
            ' This branch is reached only when CountryCode is not COUNTRY_GER but equals
            ' COUNTRY_ENG. Here "en" becomes a specific English culture, such as en-US. If both
            ' constants held the same value, this branch could never run, because the German test
            ' comes first.
            culti = System.Globalization.CultureInfo.CreateSpecificCulture("en")
        Else
            ' This is the fallback for any value that matches neither constant, including zero or
            ' a negative number. No range check is made and no exception is raised for an unknown
            ' value, and the field keeps whatever was passed in. The same German culture is
            ' created as in the first branch. The text lookup, however, treats such a value as
            ' English.
            culti = System.Globalization.CultureInfo.CreateSpecificCulture("de")
        End If

    End Sub
    ''' <summary>
    ''' Looks up ErrorCode and writes its description into ErrorText. ErrorText is ByRef and is
    ''' written only on a match or on a failure. If no row matches, the caller's value stays as it
    ''' was, so set a default before the call if one is needed. If the lookup throws, ErrorText
    ''' becomes String.Empty. For example, a Nothing ErrorCode throws on Trim and ends here with an
    ''' empty ErrorText.
    ''' </summary>
    Public Sub Errorcodes(ByVal ErrorCode As String, ByRef ErrorText As String)


        ' Everything up to the match runs inside the Try, so nothing escapes to the caller. A
        ' Nothing code or a Nothing table cell ends up in the Catch instead.
        Try

            '--- Lade Errorcodes
            Dim countercodes As Integer = OlmCodes.Length / 3

            ' vergleich keeps the result of String.Compare: zero means equal, and any other
            ' value means no match.
            Dim i, vergleich As Integer

            ' countercodes is the number of rows. Length counts every cell of the 2D array, 265 *
            ' 3 = 795, and 795 / 3 = 265, so i runs from 0 to 264. The divisor must match the
            ' number of columns if columns are ever added. The / operator gives a floating result
            ' that is converted back to Integer here. It is exact only because Length is always a
            ' multiple of 3.
            For i = 0 To (countercodes - 1)

                ' Both sides are trimmed, so a code padded with spaces, such as "  EBPI1 ", still
                ' matches. String.Compare with two arguments is case-sensitive, so "ebpi1" does
                ' not match "EBPI1". Callers must pass codes in the upper case used in the table.
                vergleich = System.String.Compare(ErrorCode.Trim, OlmCodes(i, 0).Trim)

                ' Only an exact match counts; there is no prefix or partial matching.
                If vergleich = 0 Then
                    ' German only for COUNTRY_GER; every other CountryCode falls through to the
                    ' English column.
                    If CountryCode = mycountrycode.COUNTRY_GER Then
                        ' Column 1 holds the German text and is assigned as it stands, with no
                        ' Trim; only the code column is trimmed before the compare. For example,
                        ' after SetCountryCode(COUNTRY_GER), Errorcodes("GWCO6", t) sets t to
                        ' "BUSY erhalten(Textmodus)". Because .NET strings are immutable, the
                        ' caller cannot change the table through the returned reference.
                        ErrorText = OlmCodes(i, 1)
                    Else
                        ' Column 2 holds the English text and is also returned untrimmed, so any
                        ' space at the start of a cell reaches the caller. For "MTRA1" the result
                        ' is " Test vend, door Is open", whose first character is a space. Some
                        ' codes share an identical description, such as MMGT3 and MMGT4, so the
                        ' text alone does not always show which code was looked up. Keep the code
                        ' as well if the two must be told apart later.
                        ErrorText = OlmCodes(i, 2)
                    End If
                    ' Stops at the first matching row. This keeps a duplicated code from being
                    ' overwritten by a later row, and saves scanning the rest of the table.
                    Exit For
                End If

            Next

        Catch ex As Exception
            ' The exception is passed to WriteErrorLog and not rethrown, so a failed lookup never
            ' reaches the caller as an exception.
            WriteErrorLog(ex, False)

            ' An empty ErrorText tells a failed lookup apart from a code that was simply not
            ' found, where ErrorText keeps the caller's value.
            ErrorText = String.Empty

        End Try

    End Sub
End Class
