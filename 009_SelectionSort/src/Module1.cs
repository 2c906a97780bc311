/*
 * Sorts a fixed integer array ascending in place by selection sort, then prints each value on its
 * own line and waits for one line of input.
 */
using Microsoft.VisualBasic;
using System;
namespace SelectionSort
{
	[Microsoft.VisualBasic.CompilerServices.StandardModule]
	sealed class Module1
	{
		[STAThread]
		public static void Main()
		{
			int[] MyArray;
			MyArray = new int[] {
				15,
				8,
				3,
				9,
				7,
				13,
				1
			};
			SelectionSort(ref MyArray);
			PrintArray(MyArray);
		}
		
		public static void PrintArray(int[] MyArray)
		{
			foreach (int MyValue in MyArray) {
				Console.WriteLine(MyValue);
			}
			
			Console.ReadLine();
		}
		
		public static void SelectionSort(ref int[] MyArray)
		{
			int ctr;
			int i;
			int smallnumberIndex;
			int firstelement;
			int lastelement;
			firstelement = 1;
			lastelement = MyArray.Length - 1;
			
			// Pass ctr puts the smallest remaining value at index ctr-1, and the last slot then
			// already holds the largest. For {15,8,3,9,7,13,1}, pass 1 swaps 1 into index 0.
			// Arrays with zero or one element skip the loop.
			for (ctr = firstelement; ctr <= lastelement; ctr++) {
				smallnumberIndex = ctr - 1;
				
				for (i = ctr - 1; i <= MyArray.Length - 1; i++) {
					if (MyArray[i] < MyArray[smallnumberIndex])
						smallnumberIndex = i;
					
				}
				
				Swap(ref MyArray, smallnumberIndex, ctr - 1);
			}
			
		}
		
		/// <summary>
		/// Here ctr is the target slot, and equal indices leave the array unchanged.
		/// </summary>
		public static void Swap(ref int[] MyArray, int smallnumberIndex, int ctr)
		{
			int temp;
			temp = MyArray[ctr];
			MyArray[ctr] = MyArray[smallnumberIndex];
			MyArray[smallnumberIndex] = temp;
		}
		
	}
	
}
