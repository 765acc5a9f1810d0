/*
 * Sorts the first Length dates of an array in place, treating positions 1 to Length as a binary
 * heap. Each sort step makes one bottom-up pass with FixHeapMax or FixHeapMin to bring the largest
 * or smallest value to position 1. It then swaps that value to position Length and shrinks Length,
 * so the placed tail is left alone. HeapSortMax leaves the dates ascending and HeapSortMin leaves
 * them descending.
 */
using System;
namespace Sorting
{
public class DateHeap
{
   /// <summary>
   /// Only the first length elements take part, and the array is kept by reference, so sorting
   /// reorders the caller's array.
   /// </summary>
   public DateHeap(DateTime[] input, int length)
   {
     data = input;
     this.length = length;
   }
   public int Length
   {
     get
     {
       return length;
     }
   }
   public int NumberOfLeaves
   {
     get
     {
       // For Length 7 this gives 4 leaves, at positions 4 to 7.
       return (int)Math.Ceiling(this.Length / 2.0);
     }

   }
   public void DecrementLength()
   {
     length--;
   }
   public int LastInternalNodeIndex
   {
     get
     {
       // Nodes above this index have no children, since their left child 2*index would pass
       // Length.
       return (int)Math.Floor(this.Length / 2.0);
     }

   }
   public int Height
   {
     get
     {
       return (int) Math.Floor(Math.Log(this.Length, 2));
     }

   }
   public int ParentIndex(int index)
   {
     return (int) Math.Floor(index / 2.0);
   } 
   public int LeftChildIndex(int index)
   {
     return index * 2; 
   }
   public int RightChildIndex(int index)
   {
     int rightChildIndex = index * 2 + 1; 
     // The check is against the current length, so sorted tail positions are not treated as
     // children; -1 means there is no right child.
     if(rightChildIndex <= length)
       return rightChildIndex; 
     else 
       return -1; 
   }
   public bool HasRightChild(int index)
   {
     return RightChildIndex(index) > -1 ? true : false; 
   }
   public DateTime RightChildValue(int index)
   {
     return this[RightChildIndex(index)]; 
   }
   public DateTime LeftChildValue(int index)
   {
     return this[LeftChildIndex(index)];
   }
   /// <summary>
   /// Heap positions start at 1, so position i reads array slot i-1; this keeps the children at 2i
   /// and 2i+1.
   /// </summary>
   public DateTime this[int index]
   {
     get
     {
       return data[index - 1]; 
     }
     private set
     {
       data[index - 1] = value; 
     }
   }
   void SwapValues(int indexa, int indexb)
   {
     DateTime valuea = this[indexa];
     this[indexa] = this[indexb];
     this[indexb] = valuea;
   }
   public DateTime[] Data
   {
     get
     {
       return data;
     }
   }
   /// <summary>
   /// Does one compare-and-swap per node, from node down to 1. A parent always has a smaller index
   /// than its children, so a value moved up is compared again when its parent is visited, and the
   /// maximum reaches position 1.
   /// </summary>
   static void FixHeapMax(ref DateHeap bh, int node)
   {
     DateTime parentValue = bh[node]; 
     // This is called only for nodes up to LastInternalNodeIndex, so a left child always exists.
     if(!bh.HasRightChild(node))
     {
       if(parentValue < bh.LeftChildValue(node))
         bh.SwapValues(node, bh.LeftChildIndex(node));
     }
     else
     {
       DateTime left = bh.LeftChildValue(node); 
       DateTime right = bh.RightChildValue(node);
       // When the children are equal, the right one is used; strict comparisons leave a parent
       // equal to its child unswapped.
       if(left > right)
       {
         if(left > parentValue)
           bh.SwapValues(node, bh.LeftChildIndex(node));
       }
       else
       {
         if(right > parentValue)
           bh.SwapValues(node, bh.RightChildIndex(node)); 
       }
     }
     if(node > 1)
     {
       FixHeapMax(ref bh, node - 1); 
     }
   }
   /// <summary>
   /// Works like FixHeapMax with the comparisons reversed, so the minimum reaches position 1.
   /// </summary>
   static void FixHeapMin(ref DateHeap bh, int node)
   {
     DateTime parentValue = bh[node]; 
     if(!bh.HasRightChild(node))
     {
       if(parentValue > bh.LeftChildValue(node))
         bh.SwapValues(node, bh.LeftChildIndex(node));
     }
     else
     {
       DateTime left = bh.LeftChildValue(node); 
       DateTime right = bh.RightChildValue(node);
       if(left < right)
       {
         if(left < parentValue)
           bh.SwapValues(node, bh.LeftChildIndex(node));
       }
       else
       {
         if(right < parentValue)
           bh.SwapValues(node, bh.RightChildIndex(node)); 
       }
     }
     if(node > 1)
     {
       FixHeapMin(ref bh, node - 1); 
     }
   }
   public static void HeapSortMax(ref DateHeap bh)
   {
     // Lengths 0 and 1 are already sorted.
     if(bh.Length < 2)
       return;
     FixHeapMax(ref bh, bh.LastInternalNodeIndex); 
     // With Length 5, the root goes to array slot 4, and Length then drops to 4 so that value
     // stays there.
     bh.SwapValues(1, bh.Length); 
     bh.DecrementLength(); 
     if(bh.Length > 1)
       HeapSortMax(ref bh); 
   }
   public static void HeapSortMin(ref DateHeap bh)
   {
     if(bh.Length < 2)
       return;
     FixHeapMin(ref bh, bh.LastInternalNodeIndex); 
     bh.SwapValues(1, bh.Length); 
     bh.DecrementLength(); 
     if(bh.Length > 1)
       HeapSortMin(ref bh); 
   }
   DateTime[] data;
   int length;
} 
}
