/*
 * Declares the public class DcFFRI, which has no members.
 */
using AlleRio;
using KGTrayObjects;

namespace KGTrayCalcDcm
{
    public class DcFFRI
    {
    }
}
