/*
 * Declares a class with no state, whose only member is an empty parameterless constructor.
 */
using CALDATIX;
using DraleRix;

namespace LORVAFEN
{
    public class clsEnum
    {
        public clsEnum()
        { }
    }
}
