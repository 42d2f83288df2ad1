/*
 * Subclasses CCis500, replacing SetKaltwasser with an empty override that does nothing.
 */
namespace Varianten;
public class CHSM : CCis500
{
	public CHSM()
	{
	}
	public override void SetKaltwasser(int variante)
	{
	}
}
