/*
 * Subclasses CAutomat with no members of its own, inheriting everything unchanged.
 */
namespace Varianten;
public class CAutomatSC20_AusterDE : CAutomat
{
}
