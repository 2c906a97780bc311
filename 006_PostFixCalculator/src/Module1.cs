/*
 * Reads a Celsius temperature, places it into a fixed postfix token list for 9 / 5 * t + 32, and
 * prints the value PostFixEvaluator returns.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;

namespace PostFixCalculator
{
    [Microsoft.VisualBasic.CompilerServices.StandardModule()]
    sealed class Module1
    {
        [STAThread]
        public static void Main()
        {
            var PostFixEval = new PostFixEvaluator();
            string[] Expression;
            string input = "";

            Console.Write("Enter Temperature to Convert (in degree Celsius) : ");
            input = Console.ReadLine();
                                                // 9 5 / {temperature} * 32 +
            Expression = new string[] { "9", "5", "/", input, "*", "32", "+" };

            // The typed text is parsed only inside Evaluate; input 100 gives 1.8, then 180, then
            // 212.
            Console.WriteLine("Successfully converted to: " + Conversions.ToString(PostFixEval.Evaluate(Expression)) + " degrees Farenheit");
            Console.ReadLine();
        }
    }
}
