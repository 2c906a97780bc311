/*
 * Tests several console programs by feeding their Main typed input and checking what they print,
 * and calls their sort and temperature helpers directly. Run redirects the process-wide Console
 * reader and writer before each Main, so the assembly turns off parallel test runs to keep one
 * test's output from mixing into another's.
 */
using System;
using System.IO;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class PartsTests
{
    // Runs a program's Main with the given lines typed in and returns what it printed.
    static string Run(Action main, string input)
    {
        var output = new StringWriter();
        Console.SetIn(new StringReader(input));
        Console.SetOut(output);
        main();
        // Line endings are folded to \n so the expected strings match on any platform.
        return output.ToString().Replace("\r\n", "\n");
    }

    [Fact]
    public void PostFixCalculatorConvertsCelsiusToFahrenheit()
    {
        Assert.Contains("Successfully converted to: 212 degrees Farenheit", Run(PostFixCalculator.Module1.Main, "100\n"));
    }

    [Fact]
    public void PracticeNiGalreviaShowsTrimAndSplit()
    {
        Assert.Equal("*32.7, 5, /*\n32.7\n 5\n /\nSystem.String[]\n", Run(PracticeNiGalrevia.Module1.Main, ""));
    }

    [Fact]
    public void TempConverterConvertsBothWays()
    {
        var converter = new PracticeNiGalrevia.Module1.TempConverter();
        Assert.Equal(100, converter.Convert2C(212));
        Assert.Equal(212, converter.Convert2F(100));
    }

    [Fact]
    public void ConsoleApplication1PrintsItsNumbersQuickSorted()
    {
        Assert.Equal("1\n3\n7\n8\n9\n13\n15\n", Run(ConsoleApplication1.Module1.Main, ""));
    }

    [Fact]
    public void QuickSortKeepsRepeatedValuesAndEmptyArrays()
    {
        Assert.Equal(new[] { 1, 2, 2, 4, 4, 4, 9 }, ConsoleApplication1.Module1.QuickSort(new[] { 4, 2, 9, 4, 1, 4, 2 }));
        // An empty array must come back empty rather than fail.
        Assert.Empty(ConsoleApplication1.Module1.QuickSort(new int[0]));
    }

    [Fact]
    public void ConsoleApplication1SelectionSortSortsInPlace()
    {
        int[] numbers = { 5, 2, 9, 2, 1 };
        // Holding the original reference lets Assert.Same prove the ref call sorted that array
        // rather than swapping in a new one.
        int[] same = numbers;
        ConsoleApplication1.Module1.SelectionSort(ref numbers);
        Assert.Same(same, numbers);
        Assert.Equal(new[] { 1, 2, 2, 5, 9 }, numbers);
    }

    [Fact]
    public void SelectionSortPrintsItsNumbersInOrder()
    {
        Assert.Equal("1\n3\n7\n8\n9\n13\n15\n", Run(SelectionSort.Module1.Main, ""));
    }
}
