namespace Varianten;
/// <summary>
/// Base of the CIS 500 variants (CHPE, CHSA, CHSM, CSIC): cold-water setup and heating temperatures
/// per variant. The base sets nothing; nothing in the tree calls these yet.
/// </summary>
public class CCis500 : CAutomat
{
	public CCis500()
	{
	}
	public virtual void SetKaltwasser(int variante)
	{
	}
	public virtual unsafe void GetHeizung(int variante, int *temp1, int *tempErhoehung, int *temp2)
	{
	}
}
