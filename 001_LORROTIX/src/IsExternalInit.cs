// net48 lacks this marker type, which init accessors and records need.
namespace System.Runtime.CompilerServices;

internal static class IsExternalInit
{
}
