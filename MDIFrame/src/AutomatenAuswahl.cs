/*
 * Modal selection dialog. The user picks statistic or configuration mode and, for configuration, a
 * machine type from the HG or KG list of a config object, plus a variant, an identifier and an EVA
 * version. ShowDialog stores the config and the new-machine flag, shrinks the form for existing
 * machines, then fills the type list. Every later step runs through event handlers: the HG/KG
 * option reloads the types, a type change runs updateVisbility, which refills variants and
 * identifiers and calls evaVisibility, and an identifier change reruns evaVisibility.
 * updateVisbility writes m_config.m_AutomatenTyp, which evaVisibility reads to choose its list.
 * The chosen values stay in the public combo boxes and radio buttons.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data.SqlClient;
using BasisModul;
using Microsoft.Win32;
using FehlerMeldung;

namespace MDIFrame
{
	/// <summary>
	/// Dialog für die Auswahl der einzusehenden Daten.
	/// </summary>
	public class AutomatenAuswahl : System.Windows.Forms.Form
	{
        public System.Windows.Forms.ComboBox AutomatenTyp;
		private System.Windows.Forms.Button button1;
		private System.Windows.Forms.Button button2;
		public System.Windows.Forms.ComboBox Variante;
		/// <summary>
		/// Set only in ShowDialog and null before that, so handlers fired from the constructor must
		/// not reach it; updateVisbility writes its m_AutomatenTyp field.
		/// </summary>
		private config m_config;
		private System.Windows.Forms.Label AutomatenTypLabel;
		private System.Windows.Forms.Label VarianteLabel;
		public System.Windows.Forms.RadioButton Statistic;
		public System.Windows.Forms.RadioButton Config;
		public System.Windows.Forms.ComboBox cboEVAVersion;
        private System.Windows.Forms.Label EVALabel;
        private System.Windows.Forms.Label Identifier_Label;
        public System.Windows.Forms.ComboBox Identifier;
        /// <summary>
        /// Copy of the ShowDialog flag; evaVisibility uses it so that an existing machine always
        /// gets its EVA version list.
        /// </summary>
        private bool NeuAnlegen;
        private System.Windows.Forms.Panel pnlAuswahl;
        public System.Windows.Forms.RadioButton optKG;
        public System.Windows.Forms.RadioButton optHG;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Basiskonstruktor
		/// </summary>
		/// <param name="bNeuAnlegen">false = Automat ist schon angelegt, true = es wird ein neuer Automat angelegt</param>
		public AutomatenAuswahl(bool bNeuAnlegen)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			
			// Checking a radio button here already fires Auswahltyp1_CheckedChanged while m_config
			// is still null; updateVisbility does not touch it only because AutomatenTyp has no
			// items yet and its SelectedIndex is -1.
			if (bNeuAnlegen) {
				Config.Checked = true;
				Statistic.Enabled = false;
			}
			else{
				Statistic.Enabled = true;
				Statistic.Checked = true;
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MDIFrame.AutomatenAuswahl));
            this.AutomatenTyp = new System.Windows.Forms.ComboBox();
            this.AutomatenTypLabel = new System.Windows.Forms.Label();
            this.button1 = new System.Windows.Forms.Button();
            this.button2 = new System.Windows.Forms.Button();
            this.VarianteLabel = new System.Windows.Forms.Label();
            this.Variante = new System.Windows.Forms.ComboBox();
            this.Statistic = new System.Windows.Forms.RadioButton();
            this.Config = new System.Windows.Forms.RadioButton();
            this.cboEVAVersion = new System.Windows.Forms.ComboBox();
            this.EVALabel = new System.Windows.Forms.Label();
            this.Identifier_Label = new System.Windows.Forms.Label();
            this.Identifier = new System.Windows.Forms.ComboBox();
            this.pnlAuswahl = new System.Windows.Forms.Panel();
            this.optKG = new System.Windows.Forms.RadioButton();
            this.optHG = new System.Windows.Forms.RadioButton();
            this.pnlAuswahl.SuspendLayout();
            this.SuspendLayout();
            // 
            // AutomatenTyp
            // 
            this.AutomatenTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.AutomatenTyp, "AutomatenTyp");
            this.AutomatenTyp.Name = "AutomatenTyp";
            this.AutomatenTyp.SelectedIndexChanged += new System.EventHandler(this.AutomatenTyp_SelectedIndexChanged);
            // 
            // AutomatenTypLabel
            // 
            resources.ApplyResources(this.AutomatenTypLabel, "AutomatenTypLabel");
            this.AutomatenTypLabel.Name = "AutomatenTypLabel";
            // 
            // button1
            // 
            this.button1.DialogResult = System.Windows.Forms.DialogResult.OK;
            resources.ApplyResources(this.button1, "button1");
            this.button1.Name = "button1";
            // 
            // button2
            // 
            this.button2.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.button2, "button2");
            this.button2.Name = "button2";
            // 
            // VarianteLabel
            // 
            resources.ApplyResources(this.VarianteLabel, "VarianteLabel");
            this.VarianteLabel.Name = "VarianteLabel";
            // 
            // Variante
            // 
            this.Variante.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.Variante, "Variante");
            this.Variante.Name = "Variante";
            // 
            // Statistic
            // 
            resources.ApplyResources(this.Statistic, "Statistic");
            this.Statistic.Name = "Statistic";
            this.Statistic.CheckedChanged += new System.EventHandler(this.Auswahltyp1_CheckedChanged);
            // 
            // Config
            // 
            resources.ApplyResources(this.Config, "Config");
            this.Config.Name = "Config";
            this.Config.CheckedChanged += new System.EventHandler(this.Auswahltyp1_CheckedChanged);
            // 
            // cboEVAVersion
            // 
            this.cboEVAVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboEVAVersion.FormattingEnabled = true;
            resources.ApplyResources(this.cboEVAVersion, "cboEVAVersion");
            this.cboEVAVersion.Name = "cboEVAVersion";
            // 
            // EVALabel
            // 
            resources.ApplyResources(this.EVALabel, "EVALabel");
            this.EVALabel.Name = "EVALabel";
            // 
            // Identifier_Label
            // 
            resources.ApplyResources(this.Identifier_Label, "Identifier_Label");
            this.Identifier_Label.Name = "Identifier_Label";
            // 
            // Identifier
            // 
            this.Identifier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Identifier.FormattingEnabled = true;
            resources.ApplyResources(this.Identifier, "Identifier");
            this.Identifier.Name = "Identifier";
            this.Identifier.SelectedIndexChanged += new System.EventHandler(this.Identifier_SelectedIndexChanged);
            // 
            // pnlAuswahl
            // 
            this.pnlAuswahl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlAuswahl.Controls.Add(this.optKG);
            this.pnlAuswahl.Controls.Add(this.optHG);
            this.pnlAuswahl.Controls.Add(this.AutomatenTypLabel);
            this.pnlAuswahl.Controls.Add(this.Identifier);
            this.pnlAuswahl.Controls.Add(this.AutomatenTyp);
            this.pnlAuswahl.Controls.Add(this.Identifier_Label);
            this.pnlAuswahl.Controls.Add(this.EVALabel);
            this.pnlAuswahl.Controls.Add(this.cboEVAVersion);
            this.pnlAuswahl.Controls.Add(this.Variante);
            this.pnlAuswahl.Controls.Add(this.VarianteLabel);
            resources.ApplyResources(this.pnlAuswahl, "pnlAuswahl");
            this.pnlAuswahl.Name = "pnlAuswahl";
            // 
            // optKG
            // 
            resources.ApplyResources(this.optKG, "optKG");
            this.optKG.Name = "optKG";
            // 
            // optHG
            // 
            this.optHG.Checked = true;
            resources.ApplyResources(this.optHG, "optHG");
            this.optHG.Name = "optHG";
            this.optHG.TabStop = true;
            this.optHG.CheckedChanged += new System.EventHandler(this.optHG_CheckedChanged);
            // 
            // AutomatenAuswahl
            // 
            this.AcceptButton = this.button1;
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.button2;
            this.Controls.Add(this.pnlAuswahl);
            this.Controls.Add(this.Config);
            this.Controls.Add(this.Statistic);
            this.Controls.Add(this.button1);
            this.Controls.Add(this.button2);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AutomatenAuswahl";
            this.ShowInTaskbar = false;
            this.pnlAuswahl.ResumeLayout(false);
            this.pnlAuswahl.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Dialog zur Datenanzeige.
		/// </summary>
		/// <param name="i_config">Abbild der Configurationsdatei und Kommunikationsschnittstelle</param>
		/// <param name="bNeuAnlegen">false = Automat ist schon angelegt, true = es wird ein neuer Automat angelegt</param>
		/// <returns>DialogResult = OK, falls auf Ok geklickt wurde</returns>
		public DialogResult ShowDialog(config i_config, bool bNeuAnlegen)
		{
			NeuAnlegen = bNeuAnlegen;
			// With no statistic type configured, configuration mode is forced; this Checked change
			// runs the handler before m_config is assigned below, which works only while
			// AutomatenTyp is still empty.
			if(i_config.m_StatisticTyp == null){
				Statistic.Enabled = false;
				Config.Checked = true;
			}
			// For an existing machine only the mode, the HG/KG choice and the type stay visible,
			// so the form, panel and buttons are shrunk and moved up to close the gap.
			if(!bNeuAnlegen){
				Variante.Visible = false;
				VarianteLabel.Visible = false;
                Identifier.Visible = false;
                Identifier_Label.Visible = false;
				cboEVAVersion.Visible = false;
				EVALabel.Visible = false;
				Size = new Size(344,220);
                pnlAuswahl.Size = new Size(285, 70);
                button1.Location = new Point(77, 145);
				button2.Location = new Point(198,145);
			}
			// Must be assigned before updateAutomaten, which reads both type lists and, by
			// selecting index 0, triggers updateVisbility and evaVisibility.
			m_config = i_config;
			updateAutomaten();

			// button1 and button2 carry OK and Cancel as their DialogResult, so either one closes
			// the dialog with that value.
			DialogResult dr = base.ShowDialog();
			
			return dr;
		}

        /// <summary>
        /// Wired only to optHG, but optHG and optKG share pnlAuswahl and form one radio group, so
        /// choosing KG unchecks HG and fires this too.
        /// </summary>
        private void optHG_CheckedChanged(object sender, EventArgs e)
        {
            updateAutomaten();
            updateVisbility();
        }

		private void AutomatenTyp_SelectedIndexChanged(object sender, EventArgs e)
		{
			updateVisbility();
		}

        private void Identifier_SelectedIndexChanged(object sender, EventArgs e)
        {
            evaVisibility();
        }

		/// <summary>
		/// Shared by Statistic and Config, so one switch fires it twice: once for the button losing
		/// the check and once for the one gaining it. Statistic mode disables the whole selection
		/// panel.
		/// </summary>
		private void Auswahltyp1_CheckedChanged(object sender, EventArgs e)
		{
            pnlAuswahl.Enabled = !Statistic.Checked;
			updateVisbility();
		}


		/// <summary>
		/// Aktualisiert Automaten-Typen je nach angewählter HG-Ansicht.
		/// </summary>
		private void updateAutomaten() {
            // Only entries whose Typ matches the chosen group are listed, yet updateVisbility and
            // evaVisibility use the combo index directly as an index into the same list; the two
            // agree only if every entry of m_AutomatenTypenHG is HG and every entry of
            // m_AutomatenTypenKG is KG.
            AutomatenTyp.Items.Clear();
            if (optHG.Checked) {
                for (int i = 0; i < m_config.m_AutomatenTypenHG.Count; i++) {
                    AutomatenType aT = (AutomatenType)m_config.m_AutomatenTypenHG[i];
                    if (aT.Typ == "HG") {                        
                        AutomatenTyp.Items.Add(aT.Name);
                    }
                }
            } else {
                for (int i = 0; i < m_config.m_AutomatenTypenKG.Count; i++) {
                    AutomatenType aT = (AutomatenType)m_config.m_AutomatenTypenKG[i];
                    if (aT.Typ == "KG") {
                        AutomatenTyp.Items.Add(aT.Name);
                    }
                }
            }
            // Requires at least one listed type. Items.Clear left SelectedIndex at -1, so this
            // assignment counts as a change and fires AutomatenTyp_SelectedIndexChanged.
            AutomatenTyp.SelectedIndex = 0;
		}
		
		/// <summary>
		/// Sichtbarkeitsstatus der Oberfläche ändern (Automat vorhanden oder nicht)
		/// </summary>
		private void updateVisbility()
		{
			// Both lists stay null while no type is selected, which leaves Variante disabled and
			// Identifier empty below.
			ArrayList m_preAuswahlWerte = null;
            ArrayList m_preAuswahlWerteID = null;
			Variante.Items.Clear();
            Identifier.Items.Clear();
			if (AutomatenTyp.SelectedIndex >= 0) {
                if (optHG.Checked) {
                    // Shared state: evaVisibility picks the HG or KG list from this value, so it
                    // is set before the call below.
                    m_config.m_AutomatenTyp = "HG";
                    m_preAuswahlWerte = ((AutomatenType)m_config.m_AutomatenTypenHG[AutomatenTyp.SelectedIndex]).VariantenList;
                    m_preAuswahlWerteID = ((AutomatenType)m_config.m_AutomatenTypenHG[AutomatenTyp.SelectedIndex]).IdentifierList;
                } else {
                    m_config.m_AutomatenTyp = "KG";
                    m_preAuswahlWerte = ((AutomatenType)m_config.m_AutomatenTypenKG[AutomatenTyp.SelectedIndex]).VariantenList;
                    m_preAuswahlWerteID = ((AutomatenType)m_config.m_AutomatenTypenKG[AutomatenTyp.SelectedIndex]).IdentifierList;
                }
                // Identifier was cleared above, so this first run sees no selected identifier;
                // setting Identifier.SelectedIndex further down fires
                // Identifier_SelectedIndexChanged and runs evaVisibility again with the real
                // selection.
                evaVisibility();
            }

			// Variants are offered only in configuration mode and only when the type has any; the
			// first one is preselected.
			if(!Statistic.Checked && (m_preAuswahlWerte != null) && (m_preAuswahlWerte.Count > 0)){
				Variante.Enabled = true;
				for (int i = 0; i < m_preAuswahlWerte.Count; i++) {
					Variante.Items.Add(((Variante)m_preAuswahlWerte[i]).text);
				}
				Variante.SelectedIndex = 0;
			}
			else
				Variante.Enabled = false;

            // In statistic mode Identifier stays empty and its Enabled state is left unchanged;
            // the disabled panel covers it.
            if (!Statistic.Checked) {
                if ((m_preAuswahlWerteID != null) && (m_preAuswahlWerteID.Count > 0)) {
                    for (int i = 0; i < m_preAuswahlWerteID.Count; i++) {
                        Identifier.Items.Add(((Identifier)m_preAuswahlWerteID[i]).text);
                    }
                    // The first identifier is preselected; a single identifier is locked.
                    Identifier.SelectedIndex = 0;
                    if (m_preAuswahlWerteID.Count > 1) {
                        Identifier.Enabled = true;
                    }else {
                        Identifier.Enabled = false;
                    }
                }
            }
		}

        /// <summary>
        /// Fills cboEVAVersion from the strEVAVersion array of the selected type. A true
        /// bCboEVAEnabled withholds that list for a new machine; HG sets it true when no identifier
        /// is selected or the selected identifier's text contains HG2540, and KG always sets it
        /// false.
        /// </summary>
        private void evaVisibility()
        {
            ArrayList m_preAuswahlWertTkID = null;
            string[] strEVAVersion;
            Boolean bCboEVAEnabled = true;
            

            if(m_config.m_AutomatenTyp == "HG") {                
                m_preAuswahlWertTkID = ((AutomatenType)m_config.m_AutomatenTypenHG[AutomatenTyp.SelectedIndex]).IdentifierList;
                strEVAVersion = ((AutomatenType)m_config.m_AutomatenTypenHG[AutomatenTyp.SelectedIndex]).strEVAVersion;
                
                if(Identifier.SelectedIndex != -1) {
                    int index = Identifier.SelectedIndex;
                    // Identifier items were added one to one from IdentifierList, so the combo
                    // index addresses the matching list entry.
                    if(((Identifier)m_preAuswahlWertTkID[index]).text.IndexOf("HG2540") != -1) {
                        cboEVAVersion.Enabled = false;
                        bCboEVAEnabled = true;
                    } else {
                        cboEVAVersion.Enabled = true;
                        bCboEVAEnabled = false;
                    }
                }
            } else {
                strEVAVersion = ((AutomatenType)m_config.m_AutomatenTypenKG[AutomatenTyp.SelectedIndex]).strEVAVersion;
                bCboEVAEnabled = false;
            }
            
            // The Enabled values set above are overwritten here, so only bCboEVAEnabled carries
            // the decision forward; afterwards Enabled records whether any version was added.
            cboEVAVersion.Items.Clear();
                cboEVAVersion.Enabled = false;
                EVALabel.Enabled = false;

            // Example: a new HG machine whose identifier contains HG2540 has both conditions
            // false, so nothing is added and the box ends with a disabled default; the same
            // machine opened as existing (NeuAnlegen false) gets its version list.
            if(!bCboEVAEnabled || !NeuAnlegen){
                foreach (string strEVAItem in strEVAVersion) {
                    // Null or empty entries are skipped; each added entry re-enables the box and
                    // label and selects the first item.
                    if (!String.IsNullOrEmpty(strEVAItem)){
                        cboEVAVersion.Items.Add(strEVAItem);
                        cboEVAVersion.Enabled = true;
                        EVALabel.Enabled = true;
                        cboEVAVersion.SelectedIndex = 0;
                    }
                }
            }

            // If no version was added, a single disabled default entry keeps the box with a
            // selection.
            if (!cboEVAVersion.Enabled) {
                cboEVAVersion.Items.Add("default");
                cboEVAVersion.Enabled = false;
                EVALabel.Enabled = false;
                cboEVAVersion.SelectedIndex = 0;
            } else {
                cboEVAVersion.Enabled = true;
                EVALabel.Enabled = true;
                cboEVAVersion.SelectedIndex = 0;
            }
        }

    }
}
