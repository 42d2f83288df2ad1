/*
 * A plain record of public fields with no behavior; nothing here sets or checks them.
 */
using System;

namespace BasisModul
{
	/// <summary>
	/// Summary description for Journal.
	/// </summary>
	public class Journal
	{
		public string code;
		public DateTime datum;
		public int sequenzNo;
		public string arg0;
		public string arg1;
		public string arg2;
		public string status;
		public string VIDTS;
		public bool flg;

		public Journal()
		{
		
		}
	}
}
