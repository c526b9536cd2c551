using System;

namespace CalculatorCli
{
	class CalculatorProgram
	{
		[STAThread]
		static void Main(string[] args)
		{
			CS02calc.Calc c = new CS02calc.Calc();
			double x = 1.23;
			double y = 2.34;
			// Writes x, y and the value Add returns, laid out as an equation.
			Console.WriteLine("{0}+{1}={2}", x, y, c.Add(x,y));
		}
	}
}
