using BasisModul;
using Xunit;

namespace Transfer.Tests
{
	// Issue 13: the EOP interface of Zenmeto.ini receives through CTransfer to its end; with no line
	// (the native stand-in) nothing arrives.
	public partial class TransferTests
	{
		[Fact]
		public void EopReceiveEndsWithNothingReceived()
		{
			dialog.transfer.loadInterface((Protocoll)cfg.m_Protocolls[2], "COM1", "9600", "");
			dialog.transfer.receive(data, cfg);
			Wait();
			Assert.False(dialog.transfer.m_bTransmitting);
			Assert.Equal("Datenübertragung vollständig", Status);
			Assert.Equal("", dialog.richTextBox2.Text);
		}
	}
}
