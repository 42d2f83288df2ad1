/*
 * Subclasses CAutomat without adding members, so inherited behavior stays exactly unchanged.
 */
namespace Varianten;
public class CAutomatSU742 : CAutomat
{
}
