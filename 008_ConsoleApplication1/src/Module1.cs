using System;
using Microsoft.VisualBasic.CompilerServices;

namespace ConsoleApplication1 {
    [StandardModule]
    internal static class Module1 {
        [STAThread]
        public static void Main() {
            int[] b = new int[7];
            b[0] = 15;
            b[1] = 8;
            b[2] = 3;
            b[3] = 9;
            b[4] = 7;
            b[5] = 13;
            b[6] = 1;
            PrintArray(QuickSort(b));
        }

        public static int[] QuickSort(int[] DataArray) {
            int i;
            System.Collections.ArrayList smallNumberList;
            // For seven elements this is 3, the middle position.
            int pivotPoint = DataArray.Length / 2; // Dim integer variable to hold pivot point
            int[] revisionArray = null;
            System.Collections.ArrayList bigNumberList = new System.Collections.ArrayList(); // List to hold indices of numbers larger than the pivot
            smallNumberList = new System.Collections.ArrayList(); // List to hold indices of the other numbers
            for (i = 0; i <= DataArray.Length - 1; i++) {
                // The pivot's own index fails the strict test, so it always lands in
                // smallNumberList along with values equal to it.
                if (DataArray[pivotPoint] < DataArray[i]) {
                    bigNumberList.Add(i);
                } else {
                    smallNumberList.Add(i);
                }
            }

            if (DataArray.Length <= 1) {
                return DataArray;
            }
            // The pivot itself goes between the two sorted lists, so each list is shorter than DataArray.
            smallNumberList.Remove(pivotPoint);
            int[] smallNumbers = new int[smallNumberList.Count];
            int[] bigNumbers = new int[bigNumberList.Count];
            for (i = 0; i <= smallNumbers.Length - 1; i++) {
                smallNumbers[i] = DataArray[(int)smallNumberList[i]];
            }
            for (i = 0; i <= bigNumbers.Length - 1; i++) {
                bigNumbers[i] = DataArray[(int)bigNumberList[i]];
            }
            revisionArray = new int[DataArray.Length];
            QuickSort(smallNumbers).CopyTo(revisionArray, 0);
            revisionArray[smallNumbers.Length] = DataArray[pivotPoint];
            QuickSort(bigNumbers).CopyTo(revisionArray, smallNumbers.Length + 1);
            return revisionArray;
        }

        public static void PrintArray(int[] MyArray) {
            foreach (int i in MyArray) {
                Console.WriteLine(i);
            }

            // Waits for Enter so the printed values stay visible before the console closes.
            Console.ReadLine();
        }

        public static void SelectionSort(ref int[] MyArray) {
            int i, j, ctr;
            for (i = 1; i <= MyArray.Length - 1; i++) {
                ctr = i - 1;
                // Each pass scans from position i - 1, the first unsorted slot, to the end for the
                // smallest value; ties keep the earliest index because the test is strict.
                for (j = i - 1; j <= MyArray.Length - 1; j++) {
                    if (MyArray[j] < MyArray[ctr]) {
                        ctr = j;
                    }
                }

                // Moves that minimum into slot i - 1, so positions 0 to i - 1 end up sorted; the
                // loop stops at Length - 1 because the final element is then the largest.
                Swap(ref MyArray, ctr, i - 1);
            }
        }

        public static void Swap(ref int[] MyArray, int smallnumberIndex, int ctr) {
            int temp;
            temp = MyArray[ctr];
            MyArray[ctr] = MyArray[smallnumberIndex];
            MyArray[smallnumberIndex] = temp;
        }
    }
}
