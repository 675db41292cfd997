/*
 * Declares the parameterless constructor of the partial NorProCalculator class, which sets no
 * state.
 */
namespace GarvoNor
{
    public partial class NorProCalculator
    {
        public NorProCalculator()
        {
        }
    }
}
