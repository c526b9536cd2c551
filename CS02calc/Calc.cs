/*
 * Adds two doubles; as a MarshalByRefObject, instances can be called from other application
 * domains through a proxy.
 */
namespace CS02calc
{
    public class Calc : System.MarshalByRefObject
    {
        public Calc() { }

        public double Add(double x, double y)
        {
            // Overflow yields infinity rather than an exception.
            return x + y;
        }
    }
}
