// Stands in for the modem driver IntfRemote.CIntfRemote, whose name the frame and CTransfer treat
// apart (phone number, passcodes, the Upload dialog): the machine behind it is the stand-in's.
namespace IntfRemote
{
	public class CIntfRemote : IntfStandIn.CIntfStandIn
	{
	}
}
