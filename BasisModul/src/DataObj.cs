/*
 * Holds one data field as public state: identifiers, current and changed value, type code, format,
 * limits and status flags. Name, Wert and ID expose m_strName, m_strValue and m_strId as
 * properties; only Wert can be written, and its setter normalizes input by type and marks the
 * field modified. IComponent is met only by storing the Site and raising Disposed.
 */
using System;
using System.ComponentModel;

namespace BasisModul
{
	/// <summary>
    /// Summary description for DataObj.
	/// </summary>
    public class DataObj : IComponent
    {
		#region Felddefinition
		public string			m_strId;
		public string			m_strValue;
		public string			m_strChangedValue;
		public bool				m_bModified;
		public bool				m_bChangeValue;		// Wert ist wirklich bei Übertragungübergeben worden
		public bool				m_bNotSaved;
		public string			m_strName;
		public string			m_strVIDTSCode;
		public int				m_iVidtsStars;
		public int				m_iParameter;
		public int				m_iType;
		public string			m_strDefault;
		public string			m_strFormat;
		public int				m_iMinValue;
		public int				m_iMaxValue;
		public int				m_iOffset;
		public int				m_iSublen;
		public int				m_iDatalen;
		public bool				m_bTmpFlag;
		internal int			m_counter;
		internal int			m_iIdx;
		internal bool			m_bAutoIndexFlag;
		public string			m_strDisplay;
		public bool				m_bReadOnly;
		public bool				m_bAvailable;
		#endregion

		#region IComponent Members

		public event System.EventHandler Disposed;
		private System.ComponentModel.ISite m_curSite;

		public string Name
		{
			get { return m_strName;}
		}

		// Wert muss für jedes Gerät speziell angepasst werden
		public string Wert
		{
			get {return m_strValue;}
            set 
            {
                // For these four types the input is a number clamped to m_iMinValue..m_iMaxValue:
                // with min 0 and max 5, "9" is stored as 5 formatted by m_strFormat.
                if ((m_iType == (int)EDatenTypen.eTypeValueList) || 
                    (m_iType == (int)EDatenTypen.eTypeParaValueList) ||
                    (m_iType == (int)EDatenTypen.eTypeMultiWerte) ||
                    (m_iType == (int)EDatenTypen.eTypePictureList))
                {
                    // Empty or null input clears the value instead of reaching Convert.ToInt32.
                    if (value == null || value.Length == 0)
                    {
                        m_strValue = null;
                    }
                    else
                    {
                        // Non-numeric text throws here, before the value or m_bModified change.
                        int wert = Convert.ToInt32(value);
                        if (wert < m_iMinValue)
                        {
                            wert = m_iMinValue;
                        }
                        else if (wert > m_iMaxValue)
                        {
                            wert = m_iMaxValue;
                        }
                        m_strValue = String.Format (m_strFormat, wert);
                    }
                }
                else
                {
                    // Here m_iMaxValue is a length limit: with 4, a formatted "ABCDEF" is cut to
                    // "ABCD".
                    m_strValue = String.Format(m_strFormat, value);
                    if (m_strValue.Length > m_iMaxValue)
                        m_strValue = m_strValue.Substring(0, m_iMaxValue);
                }
                // Set on every assignment, even when the stored text is unchanged.
                m_bModified = true;
            }
		}

		public string ID
		{
			get {return m_strId;}
		}

		public DataObj ()
		{}

		/// <summary>
		/// Only raises Disposed when a handler is attached; nothing else is released.
		/// </summary>
		public virtual void Dispose()
		{
			if(Disposed != null)
				Disposed(this, System.EventArgs.Empty);
		}


		public virtual System.ComponentModel.ISite Site 
		{
			get {return m_curSite;}
			set {m_curSite = value;}
		}
		#endregion
	}
}
