/*
 * Creates a Calc, adds two fixed doubles with it and prints the resulting equation to the console.
 */
using System;

namespace CS01calc
{
    class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            Calc calc = new Calc();
            double x = 1.23;
            double y = 2.34;
            Console.WriteLine("{0}+{1}={2}", x, y, calc.Add(x, y));
        }
    }
}
