/*
 * Subclasses CCis500; its SetKaltwasser override is empty, ignoring every variante value.
 */
namespace Varianten;
public class CHSA : CCis500
{
	public CHSA()
	{
	}
	public override void SetKaltwasser(int variante)
	{
	}
}
