using System;
using System.Globalization;
using System.IO;
using System.Threading;
using System.Windows.Forms;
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

	public partial class FileJobsTests
	{
		// Sprache ▸ English ▸ Yes ends the program as the close box does, with no error box for an open window.
		[Fact]
		public void LanguageYes_ClosesTheFrameWithoutAnErrorBox()
		{
			Open(Copy("PL100.dts"));
			msg.Texts.Clear();	// the checksum message of the rebuilt exe
			msg.Answer = f => f.Text == "Zenmeto" && Box(DialogResult.Yes)(f);
			Call("menuItemEnglish_Click", frame, EventArgs.Empty);
			Assert.True(frame.IsDisposed);
			Assert.Empty(msg.Texts);
		}
	}
}
