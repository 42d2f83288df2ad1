using System;
using System.Globalization;
using System.IO;
using System.Threading;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	public class LanguageTests
	{
		// Sprache ▸ English saves Sprache=en; the next frame takes its texts from the en satellite.
		[Fact]
		public void FrameStartedWithEnglishShowsEnglishMenus()
		{
			string ini = AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/') + "/Settings.ini";
			string kept = File.Exists(ini) ? File.ReadAllText(ini) : null;
			CultureInfo culture = Thread.CurrentThread.CurrentUICulture;
			try
			{
				new config().saveSetting("Sprache", "en");
				using (new Messages())
				using (Form1 frame = new Form1())
					Assert.Equal("&File", frame.Menu.MenuItems[0].Text);
			}
			finally
			{
				Thread.CurrentThread.CurrentUICulture = culture;
				if (kept == null) File.Delete(ini); else File.WriteAllText(ini, kept);
			}
		}
	}
}
