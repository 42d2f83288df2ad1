using System.Windows.Forms;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	public partial class FileJobsTests
	{
		// A receive whose answer the window can't use closes it (CTransfer); the frame is free again.
		[Fact]
		public void Receive_WindowClosedByTheTransferFreesTheFrame()
		{
			BasisDialog dialog = Open(Copy("HG2540.dts"));
			dialog.transfer.m_bTransmitting = true;
			frame.updateMenuState();
			Assert.False(Field<ToolBarButton>(frame, "receiveButton").Enabled);
			dialog.Close();
			Assert.True(Field<ToolBarButton>(frame, "receiveButton").Enabled);
			Assert.False(Field<ToolBarButton>(frame, "saveButton").Enabled);
		}
	}
}
