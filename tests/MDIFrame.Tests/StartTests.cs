/*
 * Runs the program's private static Main with a Messages watcher answering every modal box, then
 * checks that only the dongle message appeared and that a new config loads its lists but fails its
 * dongle and checksum checks.
 */
using System.Reflection;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	public class StartTests
	{
		[Fact]
		public void StartLoadsConfigBuildsFrameAndEndsWithDongleMessage()
		{
			using (Messages msg = new Messages())
			{
				typeof(Form1).GetMethod("Main", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
				Assert.Contains("Kein gültiger Dongle gefunden", msg.All);
				Assert.DoesNotContain("Programmstart", msg.All);
				Assert.DoesNotContain("Konfigurationsdateien", msg.All);
			}
			config cfg = new config();
			Assert.False(cfg.m_bErrors);
			Assert.NotEmpty(cfg.m_Protocolls);
			Assert.NotEmpty(cfg.m_AutomatenTypenHG);
			Assert.False(cfg.bCheckDongleAndVersion());
			Assert.True(cfg.m_bNoDongle);
			Assert.False(cfg.bCheckCRC());
		}
	}
}
