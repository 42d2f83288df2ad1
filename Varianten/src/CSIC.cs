/*
 * Subclasses CCis500: GetHeizung writes nothing through its pointers, and SetKaltwasser does
 * nothing.
 */
namespace Varianten;
public class CSIC : CCis500
{
	public CSIC()
	{
	}
	public override unsafe void GetHeizung(int variante, int *temp1, int *tempErhoehung, int *temp2)
	{
	}
	public override void SetKaltwasser(int variante)
	{
	}
}
