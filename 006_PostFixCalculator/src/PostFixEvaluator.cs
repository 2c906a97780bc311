/*
 * Evaluates a postfix token array with a stack of doubles: numbers are pushed, and each operator
 * pops two operands and pushes the result. The top value left at the end is returned.
 */
using System.Collections.Generic;
using Microsoft.VisualBasic.CompilerServices;

namespace PostFixCalculator
{
    public class PostFixEvaluator
    {
        private Stack<double> Data;
        private int ctr;

        public PostFixEvaluator()
        {
            ctr = 0;
            Data = new Stack<double>();
        }

        public double Evaluate(string[] Expression)
        {
            double temp = 0;

            for (ctr = 0; ctr <= Expression.Length - 1; ctr++)
            {
                if (Expression[ctr] == "+")
                {
                    Data.Push(Data.Pop() + Data.Pop());
                }
                else if (Expression[ctr] == "-")
                {
                    // The right operand is popped first, so tokens 9 5 / give 9 / 5 = 1.8.
                    temp = Data.Pop();
                    Data.Push(Data.Pop() - temp);
                }
                else if (Expression[ctr] == "/")
                {
                    temp = Data.Pop();
                    Data.Push(Data.Pop() / temp);
                }
                else if (Expression[ctr] == "*")
                {
                    Data.Push(Data.Pop() * Data.Pop());
                }
                else
                {
                    // Any token other than the four operators is read as a number.
                    Data.Push(Conversions.ToDouble(Expression[ctr]));
                }
            }
            return Data.Pop();
        }
    }
}
