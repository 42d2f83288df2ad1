/*
 * Subclasses CCis500, overriding SetKaltwasser with an empty body, so calls do nothing.
 */
namespace Varianten;
public class CHPE : CCis500
{
	public CHPE()
	{
	}
	public override void SetKaltwasser(int variante)
	{
	}
}
