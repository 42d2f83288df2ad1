/*
 * Subclasses CAutomat without adding members, so all inherited behavior stays unchanged.
 */
namespace Varianten;
public class CAutomatSC20 : CAutomat
{
}
