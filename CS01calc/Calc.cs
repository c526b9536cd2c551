/*
 * Adds two double values and returns their sum as a double.
 */
namespace CS01calc
{
    class Calc
    {
        public double Add(double x, double y)=> x + y;
    }
}
