using System.Collections;
using System.IO;
using System.Windows.Forms;
using BasisModul;
using Xunit;

namespace MDIFrame.Tests
{
	// Issue 13: File > Save takes the raw-data cell that is typed in and not yet left.
	public partial class FileJobsTests
	{
		[Fact]
		public void Save_TakesTheRawDataCellStillBeingEdited()
		{
			string path = Copy("HG2540.dts");
			ModulLantario.mod_Declare.ModusExpert = true;	// the grid of an HG is editable in expert mode only
			try
			{
				BasisDialog dialog = Open(path);
				dialog.tabControl1.SelectedTab = Field<TabPage>(dialog, "PgRohdaten");
				dialog.updateTreeView();
				Field<TreeView>(dialog, "treeView1").SelectedNode = Field<TreeView>(dialog, "treeView1").Nodes[0];
				dialog.dataGrid1.Focus();
				dialog.dataGrid1.CurrentCell = new DataGridCell(((IList)dialog.dataGrid1.DataSource).IndexOf(Data["Laendercode"]), 1);
				TextBox cell = ((DataGridTextBoxColumn)dialog.dataGrid1.TableStyles[0].GridColumnStyles[1]).TextBox;
				foreach (char c in "41")	// typed: WM_CHAR
					typeof(Control).GetMethod("WndProc", Any).Invoke(cell, new object[] { Message.Create(cell.Handle, 0x0102, (System.IntPtr)c, System.IntPtr.Zero) });
				// FileSave after its checks.
				Active.performDG1Layout();
				Active.saveData(false, false);
				Assert.Contains("Laendercode*41\r\n", File.ReadAllText(path));
			}
			finally { ModulLantario.mod_Declare.ModusExpert = false; }
		}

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
