using System;

namespace MDIFrame
{
	/// <summary>
	/// Version Information
	/// </summary>
	public class VersiInfo
	{
		/// <summary>
		/// Informations that are derived from SVN information about source code changes
		/// </summary>
		public string Revision = "2.256";
		public string Modified = "locmod";
		public int Mod = 1;

		public string RevDate = "2017/04/19 16:02:08";
		public string TimeNow = "2017/05/31 09:54:47";

		public string RevRange = "250:256";
		public string Mixed = "mixRev";
		public int Mix = 1;

		public string URL = "http://svnhost.example/lab/Sielector/trunk";
	
		public string ModInfo;	// Clean or Dirty (Modification)
		public string BuildInfo;	// Build Time and Clean or Dirty snapshot
		public string Header;	// Pre-formatted header
		public string RevInfo;	// Walc-style stuff for displaying revision stuff

		public bool isTest;
		
		public VersiInfo()
		{
			// With Mod and Mix both 1, the else branch runs, the build is flagged as a test build,
			// and the build time and modification state are appended to the header.
			if(Mod==0 && Mix==0)
			{
				ModInfo = "clean";
				Header = "Sielector " + Revision;
				RevInfo = "Rev " + Revision;
				isTest=false;

			} else
			{
				ModInfo = Modified + " " + Mixed;
				// With the values above, this begins "Sielector 2.256 Build: " and ends with
				// "locmod mixRev".
				Header = "Sielector " + Revision + " Build: " + TimeNow + " " + ModInfo;
				RevInfo = " " + Revision + " Build: " + TimeNow + " " + ModInfo;
				isTest=true;
			}
			// BuildInfo is set the same way in both branches, after ModInfo has been assigned.
			BuildInfo = "Build: " + TimeNow + " " + ModInfo;

		}
	}
}
