/*
 * Checks DateHeap's in-place sorts on six dates against Array.Sort. HeapSortMax leaves them
 * ascending and HeapSortMin descending. The third test shows the heap sorts the array it was
 * given, touching only the first Length entries.
 */
using System;
using Xunit;

namespace Sorting.Tests
{
  public class DateHeapTests
  {
    /// <summary>
    /// Each call returns a new array, so the expected copy is never the array being sorted.
    /// </summary>
    static DateTime[] Dates() => new[] {
      new DateTime(2020, 5, 1), new DateTime(2019, 1, 9), new DateTime(2021, 3, 3),
      new DateTime(2018, 7, 7), new DateTime(2020, 1, 1), new DateTime(2017, 2, 2) };

    [Fact]
    public void HeapSortMaxLeavesTheDatesEarliestFirst()
    {
      var heap = new DateHeap(Dates(), 6);
      DateHeap.HeapSortMax(ref heap);
      var expected = Dates();
      Array.Sort(expected);
      Assert.Equal(expected, heap.Data);
    }

    [Fact]
    public void HeapSortMinLeavesTheDatesLatestFirst()
    {
      var heap = new DateHeap(Dates(), 6);
      DateHeap.HeapSortMin(ref heap);
      var expected = Dates();
      Array.Sort(expected);
      Array.Reverse(expected);
      Assert.Equal(expected, heap.Data);
    }

    [Fact]
    public void OnlyTheFirstLengthEntriesTakePart()
    {
      var input = Dates();
      // With length 4, only the first four dates are sorted; entries 4 and 5 keep their places,
      // even though 2017 is the earliest date.
      var heap = new DateHeap(input, 4);
      DateHeap.HeapSortMax(ref heap);
      Assert.Equal(new[] { new DateTime(2018, 7, 7), new DateTime(2019, 1, 9), new DateTime(2020, 5, 1), new DateTime(2021, 3, 3) }, new[] { input[0], input[1], input[2], input[3] });
      Assert.Equal(new DateTime(2020, 1, 1), input[4]);
      Assert.Equal(new DateTime(2017, 2, 2), input[5]);
    }
  }
}
