/*
 * Declares the internal static class Module1, which has no members.
 */
using KGTrayObjects;
using AlleRio;
using KGTrayCalcDcm;

internal static class Module1
{
}
