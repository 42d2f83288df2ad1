using System;
using System.Collections;

namespace BasisModul
{
	/// <summary>
	/// Type codes of the descriptor column "Typ", compared as (int) with DataObj.m_iType.
	/// </summary>
	public enum EDatenTypen
	{
		eTypeLongText,
		eTypeListLongText,
		eTypeValueList,
		eTypeParaValueList,
		eTypeMultiWerte,
		eTypePictureList
	}

	public class Identifier
	{
		public string text;
	}

	public class Variante
	{
		public string text;
	}

	/// <summary>
	/// One machine type of the type list: its dialog, descriptor file, variants, identifiers and
	/// the list numbers that a transfer reads and writes.
	/// </summary>
	public class AutomatenType
	{
		public string Name;
		public string Typ;
		public string ClassDialog;
		public string AssemblyDialog;
		public string DescriptorFile;
		public bool bGeneric;
		public ArrayList VariantenList = new ArrayList();
		public ArrayList IdentifierList = new ArrayList();
		public string[] strEVAVersion = new string[0];
		public int[] InListNr = new int[16];
		public int[] OutListNr = new int[16];

		/// <summary>
		/// The variant's text for a stored value: the text itself, or the text at a 1-based number.
		/// </summary>
		public string getVariantenText(string storedValue)
		{
			if (getVariantenIdx(storedValue) > 0)
				return storedValue;
			int nr;
			if (int.TryParse(storedValue, out nr) && nr > 0 && nr <= VariantenList.Count)
				return ((Variante)VariantenList[nr - 1]).text;
			return storedValue;
		}

		/// <summary>
		/// 1-based index of the variant text; 0 when it is not in the list.
		/// </summary>
		public int getVariantenIdx(string text)
		{
			for (int i = 0; i < VariantenList.Count; i++)
				if (((Variante)VariantenList[i]).text == text)
					return i + 1;
			return 0;
		}
	}

	/// <summary>
	/// One interface of Zenmeto.ini: the driver class that CTransfer loads and its ports and baud rates.
	/// </summary>
	public class Protocoll
	{
		public string Name;
		public string Assembly;
		public string Class;
		public string passcode;
		public string securitycode;
		public int progflag;
		public ArrayList port = new ArrayList();
		public ArrayList baud = new ArrayList();
	}
}
