using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Collections.Generic;

namespace valdeRa.MDAs
{
    public enum MultiDimensionalSortType
    {
        Full,
        Surface,
        Flat
    }

    public class MultiDimensionalArrayComparer : System.Collections.IComparer
    {
        System.Collections.IComparer icmInternal;

        public MultiDimensionalArrayComparer() { }

        public MultiDimensionalArrayComparer(System.Collections.IComparer internalComparer)
        {
            icmInternal = internalComparer;
        }

        public System.Collections.IComparer InternalComparer
        {
            get { return icmInternal; }
        }

        /// <summary>
        /// Arrays are compared element by element, recursing into nested arrays, and the first
        /// non-zero result decides. If every pair is equal, including when both arrays are empty,
        /// the result is 0.
        /// </summary>
        public int Compare(object x, object y)
        {
            int result = default(int);

            // Test to see if we actually got an array...
            if ((x is System.Array) && (y is System.Array))
            {
                System.Array xArray, yArray;
                int intResult;

                xArray = (System.Array)x;
                yArray = (System.Array)y;

                // Rows of different lengths cannot be ordered element by element, so this throws
                // instead of guessing.
                if (xArray.Length != yArray.Length)
                {
                    throw new ArgumentException("Array lengths do not match.");
                }

                // Zip through until we get an answer.
                for (int i = 0; i <= xArray.Length - 1; i++)
                {
                    intResult = Compare(xArray.GetValue(i), yArray.GetValue(i));
                    if (intResult != 0)
                    {
                        result = intResult;
                        break;
                    }
                }
            }
            else
            {
                // we don't have an array...
                // lets see if we're compareable...
                if ((x.GetType().GetInterface("IComparable") == null) && (InternalComparer == null))
                {
                    throw new InvalidOperationException("Objects being compared must implement IComparable or an InternalComparer must be specified.");
                }

                System.IComparable a, b;

                if (InternalComparer == null)
                {
                    a = (System.IComparable)x;
                    b = (System.IComparable)y;
                    result = a.CompareTo(b);
                }
                else
                {
                    result = InternalComparer.Compare(x, y);
                }
            }
            return result;
        }
    }

    public class Sorting
    {
        public Sorting() { }

        // Sort default to the old style full sort.
        // set bottom up to false so if it is somehow missed it is obvious that it was...

        public static void Sort(System.Array arr)
        {
            InternalSort(arr, MultiDimensionalSortType.Full, false, null);
        }

        public static void Sort(System.Array arr, MultiDimensionalSortType sorttype)
        {
            InternalSort(arr, sorttype, false, null);
        }

        public static void Sort(System.Array arr, MultiDimensionalSortType sorttype, bool bottomUp)
        {
            InternalSort(arr, sorttype, bottomUp, null);
        }

        public static void Sort(System.Array arr, System.Collections.IComparer comparer)
        {
            InternalSort(arr, MultiDimensionalSortType.Full, false, comparer);
        }

        public static void Sort(System.Array arr, MultiDimensionalSortType sorttype, System.Collections.IComparer comparer)
        {
            InternalSort(arr, sorttype, false, comparer);
        }

        public static void Sort(System.Array arr, MultiDimensionalSortType sorttype, bool bottomUp, System.Collections.IComparer comparer)
        {
            InternalSort(arr, sorttype, bottomUp, comparer);
        }

        private static void InternalSort(System.Array arr, MultiDimensionalSortType sorttype, bool bottomUp, System.Collections.IComparer comparer)
        {
            // check if the element type is an array and error if so
            if (arr.GetType().GetElementType() == typeof(System.Array))
            {
                throw new System.ArgumentException("The element type of the array cannot be of type array.");
            }

            // if the array is single dimensional just sort it an exit
            if (arr.Rank == 1)
            {
                System.Array.Sort(arr, comparer);
                return;
            }

            // Flat sort pulls every value out in walk order, sorts that run, then writes it back
            // in the same walk order. The sorted sequence therefore fills the array along the
            // chosen direction.
            if (sorttype == MultiDimensionalSortType.Flat)
            {
                System.Array fltarr = Utility.ToFlatArray(arr, bottomUp);
                System.Array.Sort(fltarr, comparer);
                Utility.FromFlatArray(arr, fltarr, bottomUp);
                return;
            }

            MultiDimensionalArrayComparer icm = new MultiDimensionalArrayComparer(comparer);

            //0 Full
            // 1 Surface

            // a surface sort only orders the rows themselves,
            // so the values inside each row are not sorted.
            bool useBottomUp = (sorttype != MultiDimensionalSortType.Surface);

            // In a Full sort each innermost row is sorted first, and then the rows are ordered by
            // comparing them element by element. In a Surface sort only the rows are reordered.
            System.Array jgdarr = Utility.ToJaggedArray(arr, bottomUp, useBottomUp, comparer);
            System.Array.Sort(jgdarr, icm);

            Utility.FromJaggedArray(jgdarr, arr, bottomUp);
        }
    }



    public sealed class Utility
    {
        public Utility() { }

        public static System.Array ToJaggedArray(System.Array arr)
        {
            return ToJaggedArray(arr, false, false, null);
        }

        internal static System.Array ToJaggedArray(System.Array arySource, bool bottomUp, bool doSort, System.Collections.IComparer comparer)
        {
            return BuildArray(arySource, new Stack(), 0, bottomUp, doSort, comparer);
        }

        internal static void FromJaggedArray(System.Array jgdArray, System.Array orgArray, bool bottomUp)
        {
            DecomposeArray(jgdArray, orgArray, new Stack(), 0, bottomUp);
        }

        internal static void DecomposeArray(object srcObject, Array dstArray, Stack vectorStack, int dimension, bool bottomUp)
        {
            if (srcObject is System.Array)
            {
                System.Array srcArray;
                srcArray = (System.Array)srcObject;

                for (int i = 0; i <= srcArray.GetLength(0) - 1; i++)
                {
                    vectorStack.Push(i);
                    // DecomposeArray is the inverse of BuildArray: it walks the nested arrays and
                    // writes each leaf back into dstArray at the index path it was reached by.
                    // Since the rows were sorted, the leaf a path reaches may have come from
                    // elsewhere, so this moves values, it does not restore them.
                    DecomposeArray(srcArray.GetValue(i), dstArray, vectorStack, dimension + 1, bottomUp);
                    vectorStack.Pop();
                }
            }
            else
            {
                // The stack yields the newest index first. In top-down order that is the last
                // dimension first, so it is reversed. In bottom-up order the levels were pushed
                // from the last dimension down to dimension 0, so the stack order already matches
                // the dimensions.
                int[] elements = (int[])StackToArray(vectorStack, typeof(int));

                // reverse it since it is backwards...
                if (!bottomUp)
                {
                    Array.Reverse(elements);
                }

                dstArray.SetValue(srcObject, elements);
            }
        }

        internal static Array BuildArray(Array srcArray, Stack vectorStack, int dimension, bool bottomUp, bool doSort, System.Collections.IComparer comparer)
        {
            int currentDim;

            if (bottomUp)
            {
                currentDim = srcArray.Rank - 1 - dimension;
            }
            else
            {
                currentDim = dimension;
            }

            // Build our handy return turd...
            if (dimension == srcArray.Rank - 1) // we're at the lowest level
            {
                // build a temporary array so tha we can sort it
                Array arrLowestArray = System.Array.CreateInstance(typeof(object), srcArray.GetLength(currentDim));
                int[] arrSource = (int[])StackToArray(vectorStack, typeof(int));

                // If we're on the first pass of the bottom dimension of a normal array,
                // we need to pop off the last dimension as we haven't iterated through anything
                // If we're on the second run, it's already been done, and trying to pop off any more
                // when not required will actually cause an erroneous .0 to show up in the array as
                // the new slot in the array is always 0.
                // We add a slot for it in stacktoarray simply to make it easier, because otherwise
                // we have to define explicitly what the array size needs to be because we have
                // an extra dimension to iterate through...  and then have to redefine it
                // as 1 dim less to have it available for the system.array.copy method.

                int idx;

                // Worked example for rank 3. Top-down, pushes i0 then i1 give [i1,i0]; reversed
                // and widened this is [i0,i1,0], and idx 2 walks the last dimension. Bottom-up,
                // pushes j2 then j1 give [j1,j2]; shifted right by one slot this is
                // [0,j1,j2], and idx 0 walks dimension 0.
                if (bottomUp)
                {
                    idx = 0;
                    int[] arrShifted = new int[arrSource.Length + 1];
                    Array.Copy(arrSource, 0, arrShifted, 1, arrSource.Length);
                    arrSource = arrShifted;
                }
                else
                {
                    Array.Reverse(arrSource);
                    arrSource = (int[])Utils.CopyArray(arrSource, new int[arrSource.Length + 1]);
                    idx = arrSource.Length - 1;
                }

                for (int i = 0; i <= arrLowestArray.Length - 1; i++)
                {
                    arrSource[idx] = i;
                    NewLateBinding.LateIndexSet(arrLowestArray, new object[] { i, srcArray.GetValue(arrSource) }, null);
                }
                if (doSort)
                {
                    Array.Sort(arrLowestArray, comparer);
                }
                return arrLowestArray;
            }
            else
            {
                Object[] arrTemp = new Object[srcArray.GetLength(currentDim)];
                for (int i = 0; i <= srcArray.GetLength(currentDim) - 1; i++)
                {
                    vectorStack.Push(i);
                    arrTemp[i] = BuildArray(srcArray, vectorStack, dimension + 1, bottomUp, doSort, comparer);
                    vectorStack.Pop();
                }
                return arrTemp;
            }
        }


        internal static System.Array ToFlatArray(System.Array srcArray, bool bottomUp)
        {
            System.Collections.ArrayList arr = new System.Collections.ArrayList();
            ParseArray(srcArray, ref arr, new System.Collections.Stack(), 0, bottomUp);

            return arr.ToArray(srcArray.GetType().GetElementType());
        }

        internal static void FromFlatArray(System.Array srcArray, System.Array fltArray, bool bottomUp)
        {
            PopulateDimensionalArray(srcArray, fltArray, new System.Collections.Stack(), 0, bottomUp);
        }

        /// <summary>
        /// Leaves are added in visiting order, so the list order is the walk order that
        /// GetFlatIndex reproduces. The return value is always null.
        /// </summary>
        private static object ParseArray(System.Array srcArray, ref System.Collections.ArrayList dstList, System.Collections.Stack vectorStack, int dimension, bool bottomUp)
        {
            object aryOut = default(object);
            int currentDimension = 0;

            if (dimension >= srcArray.Rank)
            {
                int[] indexes = (int[])StackToArray(vectorStack, typeof(int));
                if (!bottomUp)
                {
                    Array.Reverse(indexes);
                }
                dstList.Add(srcArray.GetValue(indexes));
            }
            else
            {
                if (bottomUp)
                {
                    currentDimension = srcArray.Rank - 1 - dimension;
                }
                else
                {
                    currentDimension = dimension;
                }

                for (int i = 0; i <= srcArray.GetLength(currentDimension) - 1; i++)
                {
                    vectorStack.Push(i);
                    ParseArray(srcArray, ref dstList, vectorStack, dimension + 1, bottomUp);
                    vectorStack.Pop();
                }
            }

            return aryOut;
        }

        private static void PopulateDimensionalArray(System.Array srcArray, System.Array fltArray, System.Collections.Stack vectorStack, int dimension, bool bottomUp)
        {
            if (dimension < srcArray.Rank)
            {
                for (int i = 0; i <= srcArray.GetLength(dimension) - 1; i++)
                {
                    vectorStack.Push(i);
                    PopulateDimensionalArray(srcArray, fltArray, vectorStack, dimension + 1, bottomUp);
                    vectorStack.Pop();
                }
            }
            else
            {
                int[] intIndexes = (int[])StackToArray(vectorStack, typeof(int));
                // This always walks the natural dimension order. GetFlatIndex then finds where
                // ParseArray placed the value for the chosen direction.
                System.Array.Reverse(intIndexes);

                int index = GetFlatIndex(srcArray, intIndexes, bottomUp);
                srcArray.SetValue(NewLateBinding.LateIndexGet(fltArray, new object[] { index }, null), intIndexes);
            }
        }

        /// <summary>
        /// Turns an index path into its position in the flat run. Top-down, the last dimension
        /// varies fastest; bottom-up, the first does. Example for a 2x3 array at [1,2]: top-down
        /// gives 2*1 + 1*3 = 5. For [0,1], top-down gives 1 and bottom-up gives 0 + 1*2 = 2.
        /// </summary>
        private static int GetFlatIndex(System.Array arySource, int[] aryIndexes, bool bottomUp)
        {
            int[] intDimensions;
            int intIndex = default(int);
            int intMultiplier = 1;
            int intStart, intEnd, intStep;

            if (bottomUp)
            {
                intStart = 0;
                intEnd = aryIndexes.Length - 1;
                intStep = 1;
            }
            else
            {
                intStart = aryIndexes.Length - 1;
                intEnd = 0;
                intStep = -1;
            }

            intDimensions = GetDimensionArray(arySource);
            for (int i = intStart; (intStep < 0 && i >= intEnd) || (intStep > 0 && i <= intEnd); i += intStep)
            {
                intIndex += aryIndexes[i] * intMultiplier;
                intMultiplier *= intDimensions[i];
            }
            return intIndex;
        }

        /// <summary>
        /// Stack.ToArray returns the most recently pushed item first, so the result is
        /// innermost-first. The cast means t must be typeof(int).
        /// </summary>
        private static Array StackToArray(Stack inStack, Type t)
        {
            int[] arrOut = (int[])Array.CreateInstance(t, inStack.Count);
            // convert to array
            Array.Copy(inStack.ToArray(), arrOut, arrOut.Length);

            return arrOut;
        }

        private static int[] GetDimensionArray(System.Array arr)
        {
            int[] aryOut = new int[arr.Rank];
            for (int i = 0; i <= arr.Rank - 1; i++)
            {
                aryOut[i] = arr.GetLength(i);
            }
            return aryOut;
        }

    }
}
