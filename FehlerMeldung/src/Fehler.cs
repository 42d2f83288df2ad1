/*
 * Reports errors and messages in a Windows Forms program by appending lines to a daily log file
 * and showing message boxes whose texts come from this class's resources. ParameterInit sets the
 * shared switches and the log folder and should run first: until then FehlerLogPfad is null, so
 * nothing is written to disk, though boxes still appear. It also deletes old .log files in that
 * folder. The two-argument overloads show MESSAGE texts themselves and send every other type to
 * the five-argument Meldung, which logs, displays, and falls back to simpler boxes when that
 * fails.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.ComponentModel;

namespace FehlerMeldung
{
    public static class Fehler
    {
        /// <summary>
        /// Strings are looked up by key: the enum member name for the prefix, "WARNUNG" or "FEHLER"
        /// for titles, and for non-MESSAGE types the Kommentar argument itself.
        /// </summary>
        private static ComponentResourceManager resources = new ComponentResourceManager(typeof(Fehler));


        /// <summary>
        /// With these defaults logging is switched on and boxes are shown, but logging still waits
        /// for a path from ParameterInit.
        /// </summary>
        private static bool WriteError = true;
        private static bool ShowPopUpOnWarning = true;
        private static string FehlerLogPfad = null;

        /// <summary>
        /// Example: WurzelPfad "C:\App" gives the folder "C:\App\LogError\". The fields are set
        /// before the cleanup runs, so a failure while deleting is itself logged into that folder
        /// and reported as a warning under the key "FLogEntfFehler".
        /// </summary>
        public static void ParameterInit(bool bWriteError, bool bShowPopUpOnWarning, string WurzelPfad)
        {
            try
            {
                FehlerMeldung.Fehler.WriteError = bWriteError;
                FehlerMeldung.Fehler.ShowPopUpOnWarning = bShowPopUpOnWarning;
                // The trailing backslash is needed because Meldung appends the file name directly
                // to this string.
                FehlerMeldung.Fehler.FehlerLogPfad = WurzelPfad + @"\LogError\";
                if (Directory.Exists(FehlerMeldung.Fehler.FehlerLogPfad))
                {
                    string[] logData = Directory.GetFiles(FehlerMeldung.Fehler.FehlerLogPfad);
                    // The current time is read once, so every file is measured against the same
                    // moment.
                    DateTime logDeleteDate = System.DateTime.Now;
                    for (int i = 0; i < logData.Length; i++)
                    {
                        DateTime creationDate = System.IO.File.GetCreationTime(logData[i]);
                        // A file created 31 days ago passes the check and is deleted, while one
                        // created 29 days ago is kept. The EndsWith test is case-sensitive, so a
                        // name ending in ".LOG" is never removed.
                        if (creationDate.AddDays(30) < logDeleteDate && logData[i].EndsWith(".log"))
                            System.IO.File.Delete(logData[i]);
                    }
                }
            }
            catch (Exception e)
            { FehlerMeldung.Fehler.Meldung(Fehler.Art.WARNUNG, "FLogEntfFehler", e.Message, e.StackTrace); }
        }


        /// <summary>
        /// A two-argument call binds to this overload rather than the four-parameter one with
        /// defaults. For MESSAGE, Kommentar is shown as literal text. For other types it is passed
        /// on and used as a resource key, and nothing is returned to show what the user did.
        /// </summary>
        public static void Meldung(Fehler.Art Typ, string Kommentar)
        {
            if (Typ == Fehler.Art.MESSAGE)
                System.Windows.Forms.MessageBox.Show(resources.GetString(Typ.ToString()) + Kommentar + "\r\n", resources.GetString("WARNUNG"), System.Windows.Forms.MessageBoxButtons.OK,
                System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
            else
                FehlerMeldung.Fehler.Meldung(Typ, Kommentar, "", "", "");
        }


        /// <summary>
        /// Same display as the two-argument Meldung, but it returns true only when a MESSAGE box is
        /// closed with OK. Every other type is logged or shown and returns false.
        /// </summary>
        public static bool iMeldung(Fehler.Art Typ, string Kommentar)
        {
            bool ret = false;
            if (Typ == Fehler.Art.MESSAGE)
            {
                DialogResult res = System.Windows.Forms.MessageBox.Show(resources.GetString(Typ.ToString()) + Kommentar + "\r\n", resources.GetString("WARNUNG"), System.Windows.Forms.MessageBoxButtons.OK,
                System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                if (res == DialogResult.OK)
                    ret = true;
            }
            else
                FehlerMeldung.Fehler.Meldung(Typ, Kommentar, "", "", "");
            return ret;
        }

        /// <summary>
        /// Shows Yes and No buttons with Yes as the default. Because non-MESSAGE types also return
        /// false, a false result cannot tell "No" apart from a logged error.
        /// </summary>
        public static bool sMeldung(Fehler.Art Typ, string Kommentar)
        {
            bool ret = false;
            if (Typ == Fehler.Art.MESSAGE)
            {
                DialogResult res = System.Windows.Forms.MessageBox.Show(resources.GetString(Typ.ToString()) + Kommentar + "\r\n", resources.GetString("WARNUNG"), System.Windows.Forms.MessageBoxButtons.YesNo,
                System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                if (res == DialogResult.Yes)
                    ret = true;
            }
            else
                FehlerMeldung.Fehler.Meldung(Typ, Kommentar, "", "", "");
            return ret;
        }


        /// <summary>
        /// Forwards with an empty Schuldiger, so Meldung() with no arguments reports a Fehler with
        /// empty texts.
        /// </summary>
        public static void Meldung(Fehler.Art Typ = Fehler.Art.Fehler, string Kommentar = "", string Message = "", string Trace = "")
        {
            Meldung(Typ, Kommentar, "", Message, Trace);
        }
        /// <summary>
        /// The log line holds the raw Kommentar, while the box looks it up as a resource key.
        /// Kommentar and Schuldiger are joined without a separator, e.g. "FLogEntfFehler" and "x"
        /// give "FLogEntfFehlerx".
        /// </summary>
        public static void Meldung(Fehler.Art Typ, string Kommentar, string Schuldiger, string Message, string Trace)
        {
            try
            {
                // Both conditions must hold; with no path the method goes straight to the display
                // step.
                if (WriteError && (FehlerMeldung.Fehler.FehlerLogPfad != null))
                {
                    DateTime sysZeit = DateTime.Now;
                    if (!Directory.Exists(FehlerMeldung.Fehler.FehlerLogPfad))
                        Directory.CreateDirectory(FehlerMeldung.Fehler.FehlerLogPfad);
                    // The date part is the day as "dd.MM.yyyy", e.g. "31.01.2024", whatever the culture.
                    string debugLog = FehlerMeldung.Fehler.FehlerLogPfad + "Errorlog_" + sysZeit.ToString("dd.MM.yyyy") + ".log";
                    // AppendText creates the day's file if it is missing, so every call on one day
                    // adds to the same file.
                    StreamWriter log = File.AppendText(debugLog);
                    log.WriteLine("{0}   {1}   {2}   {3}", sysZeit.ToString("HH:mm:ss"), Kommentar + Schuldiger, Message, Trace);
                    log.Close();
                }
                // Despite its name, this switch controls the box for every type, not just
                // warnings.
                if (ShowPopUpOnWarning)
                {
                    // Only WARNUNG gets the exclamation icon and warning title; every other type,
                    // MESSAGE included, is shown as an error.
                    if (Typ == Fehler.Art.WARNUNG)
                        System.Windows.Forms.MessageBox.Show(resources.GetString(Typ.ToString()) + resources.GetString(Kommentar) + Schuldiger + "\r\n" + Message + "\r\n" + Trace, resources.GetString("WARNUNG"), System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Exclamation, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                    else
                        System.Windows.Forms.MessageBox.Show(resources.GetString(Typ.ToString()) + resources.GetString(Kommentar) + Schuldiger + "\r\n" + Message + "\r\n" + Trace, resources.GetString("FEHLER"), System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Hand, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                }
            }
            catch (IOException)
            {
                // An IOException from creating the folder or writing the log ends up here. The
                // report is shown even when ShowPopUpOnWarning is false and carries the extra
                // "FLogSchreibFehler" line.
                try
                {
                    System.Windows.Forms.MessageBox.Show(resources.GetString(Fehler.Art.Fehler.ToString()) + resources.GetString("FLogSchreibFehler") + "\r\n" + resources.GetString(Typ.ToString()) + resources.GetString(Kommentar) + Schuldiger + "\r\n" + Message + "\r\n" + Trace, resources.GetString("FEHLER"), System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Hand, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                }
                catch
                {
                    // This last fallback prints the raw enum name and Kommentar without resource
                    // lookups, but the title is still read from resources.
                    System.Windows.Forms.MessageBox.Show("ERROR: An Error occurred while trying to ...erm... display an error: \r\n" + Typ + Kommentar + Schuldiger + "\r\n" + Message + "\r\n" + Trace, resources.GetString("FEHLER"), System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Hand, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
                }
            }
            catch
            {
                System.Windows.Forms.MessageBox.Show("ERROR: An Error occurred while trying to ...erm... display an error: \r\n" + Typ + Kommentar + Schuldiger + "\r\n" + Message + "\r\n" + Trace, resources.GetString("FEHLER"), System.Windows.Forms.MessageBoxButtons.OK,
                    System.Windows.Forms.MessageBoxIcon.Hand, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.DefaultDesktopOnly);
            }
        }




        /// <summary>
        /// Only WARNUNG and MESSAGE change behaviour in this class. Each member's name is also used
        /// as a resource key, so renaming a member changes which string is shown.
        /// </summary>
        public enum Art
        {
            WARNUNG,
            Fehler,
            Kritisch,
            MESSAGE,
            ACHTUNG,
            Allgemein,
            Anzeige,
            Behebar,
            Betriebsfehler,
            Err,
            ERROR,
            Exception,
            Extern,
            Fatal,
            FehlerAnzeigen,
            FehlerFkt,
            FehlerHinweis,
            FehlerImWindows,
            FehlerMitExit,
            Fehlermituser,
            FehlerText,
            FehlerWarnung,
            GrundModul,
            Hinweis,
            Info,
            Information,
            interneFehler,
            IO_Error,
            Kein,
            KeinAutomat,
            KeinFehler,
            Klassenfehler,
            laufen,
            Laufzeit,
            Laufzeitfehler,
            Leicht,
            MELDUNG,
            mitProgrammabbruch,
            mitWarnung,
            MsgNurAnzeigen,
            Nachricht,
            NichtdefinierterFehler,
            NichtdefinierterFehlerOhneExit,
            Normal,
            NurLogPars,
            nur_loggen,
            Produktion,
            ProgrammAbbruch,
            Programmfehler,
            Programmierfehler,
            Programm_Fehler,
            ResumeNext,
            Schwer,
            SendToDeveloper,
            SendToUserAndLog,
            SOFTWAREFEHLER,
            Speicherfehler,
            Speicherzugriff,
            StandardFehler,
            Systemfehler,
            TechFehler,
            TestFehlerStufe1,
            TestFehlerStufe2,
            TestMeldung,
            TypeExcel,
            Unbehandelt,
            UNBEKANNTER_FEHLER,
            UNBEKANNTE_ROUTINE,
            Uncritical,
            VERURSACHTER_FEHLER,
            Warning,
            Warung,
            Wichtig,
            Ziel,
            Zugriff,
            zustandsinfo,
            Nothing
        }
    }
}
