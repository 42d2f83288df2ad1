namespace Varianten;
/// <summary>
/// Base of the machine variant classes (CAutomatSC20, CAutomatSC20_AusterDE, CAutomatSU742, CCis500).
/// </summary>
public class CAutomat
{
	public CAutomat()
	{
	}
}
