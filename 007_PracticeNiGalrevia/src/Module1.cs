/*
 * Main trims and prints a sample comma-separated string, splits it, prints each piece and the
 * array type, then waits for input; the nested class converts Fahrenheit and Celsius, keeping the
 * latest result.
 */
using System;

namespace PracticeNiGalrevia
{
    sealed class Module1
    {
        [STAThread]
        public static void Main()
        {
            string str = "32.7, 5, /";

            System.Console.WriteLine("*" + str.Trim() + "*");

            // Splitting on the comma alone keeps the spaces, so this gives "32.7", " 5" and " /".
            string[] s = str.Split(',');

            foreach (string item in s)
                Console.WriteLine(item);

            Console.WriteLine(s.GetType());
            Console.ReadLine();
        }

        public class TempConverter
        {
            double Ans;
    
            public TempConverter()
            {
                Ans = 0;
            }
    
            public double Convert2C(double Data)
            {
                // For example, 212 gives (180 * 5) / 9 = 100.
                Ans = ((Data - 32) * 5) / 9;
                return Ans;
            }

            public double Convert2F(double Data)
            {
                // For example, 100 gives (900 / 5) + 32 = 212.
                Ans = ((Data * 9) / 5) + 32;
                return Ans;
            }
        }
    }
}
