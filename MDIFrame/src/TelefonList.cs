/*
 * Loads a semicolon-separated text file into an in-memory string table that callers read by row
 * count and row index. The first line names the columns and each further line becomes one row. On
 * any load error the table is reset to empty, and only errors other than a missing file are
 * reported.
 */
using System;
using System.IO;
using System.Data;
using System.Windows.Forms;
using System.Text;
using System.Diagnostics;
using FehlerMeldung;

namespace MDIFrame
{
	public class TelefonList
	{
		private string m_strPath;
		private const int MAX_COLUMN = 20;

		private DataSet adressDataSet;
		private DataTable adressTable;
		
		public int iDataLength
		{
			get
			{
				return adressTable.Rows.Count;
			}
		}

		public DataRow this[int iIndex]
		{
			get
			{
				return adressTable.Rows[iIndex];
			}
		}

		public TelefonList(string i_strPath)
		{
			// Create a new Dataset named Adressen.
			adressDataSet = new DataSet("Adressen");
			// Add new DataTable to the DataSet.
			adressTable = adressDataSet.Tables.Add("AdressTabelle");
			
			m_strPath = i_strPath;
			initList();
		}

		public void UpdateList()
		{
			// Reset drops columns as well as rows, so initList can add the header columns again
			// without name clashes.
			adressTable.Reset();
			initList();
		}

		private void initList()
		{
			try
			{
				// An empty file makes ReadLine return null and Split throw, which ends in the
				// catch with an empty table.
				StreamReader FIn  = new System.IO.StreamReader(m_strPath, System.Text.Encoding.Default);
				string strLine  = FIn.ReadLine();
				string[] FieldHdr = new string[MAX_COLUMN];
				FieldHdr = strLine.Split(';');
				for(int i = 0; i < FieldHdr.Length; i++)
					adressTable.Columns.Add(FieldHdr[i], typeof(string));

				for(int j = 0; FIn.Peek() > -1; j++)
				{
					strLine = FIn.ReadLine();
					string[] FieldVal;
					FieldVal = new string[MAX_COLUMN];
					FieldVal = strLine.Split(';');
					DataRow addressRow = adressTable.NewRow();
					// Fields past the header count are dropped and missing ones become empty
					// strings: with three header names, the line a;b gives a, b and an empty
					// string.
					for(int i = 0; i < FieldHdr.Length; i++)
					{
						if(i < FieldVal.Length)
							addressRow[FieldHdr[i]] = FieldVal[i];
						else
							addressRow[FieldHdr[i]] = "";
					}
					adressTable.Rows.Add(addressRow);
				}
				FIn.Close();
			}
			catch(Exception ex)
			{
				if(ex.GetType() != typeof(FileNotFoundException))
				{
					FehlerMeldung.Fehler.Meldung(Fehler.Art.FehlerText,
						"TBuchLadeFehler",ex.Message, ex.StackTrace);
				}
				adressTable.Reset();
			}
		}
	}
}
