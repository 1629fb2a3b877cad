/*
 * Quicksorts a tree node's children in place with the given comparer, using the first child of
 * each range as the pivot, then recurses into every child so that the whole subtree ends up
 * ordered.
 */
using System;
using System.Collections;
using System.Windows.Forms;

namespace Crafty.Miscellaneous
{
	// sorts a treenode and all of its children recursively
	internal class CTreeNodeSorter 
	{
		static public void Sort(TreeNode TreeNode, IComparer Comparer)
		{
			// With zero or one child, iHigh is at most 0, so no partitioning happens and only the
			// recursion into children runs.
			Sort(TreeNode, Comparer, 0, TreeNode.Nodes.Count - 1);
		}

		static private void Sort(TreeNode TreeNode, IComparer Comparer, Int32 iLow, Int32 iHigh)
		{
			Int32 
				i = iLow,
				j = iHigh, i2;

			if (iHigh > iLow)
			{
				TreeNode
					tnPivot = TreeNode.Nodes[iLow];

				do
				{
					if (Comparer.Compare(TreeNode.Nodes[i], tnPivot) < 0) do i++; while (Comparer.Compare(TreeNode.Nodes[i], tnPivot) < 0);
					if (Comparer.Compare(TreeNode.Nodes[j], tnPivot) > 0) do j--; while (Comparer.Compare(TreeNode.Nodes[j], tnPivot) > 0);

					if (i <= j)
					{
						if(i != j)
						{
							TreeNode 
								tn1 = TreeNode.Nodes[i],
								tn2 = TreeNode.Nodes[j];

							// Swaps the two nodes by removing both and reinserting them, lower
							// index first; because i < j, [A,B,C] with i=0 and j=2 becomes
							// [C,B,A].
							TreeNode.Nodes.Remove(tn1);
							TreeNode.Nodes.Remove(tn2);

							TreeNode.Nodes.Insert(i, tn2);
							TreeNode.Nodes.Insert(j, tn1);

							i++;
							j--;
						}
						else
						{
							i++;
							j--;
						}
					}
				} while (j >= i);

				Sort(TreeNode, Comparer, iLow, j);
				Sort(TreeNode, Comparer, i, iHigh);
			}

			i2 = 0;

			if (0 < TreeNode.Nodes.Count)
			{
				TreeNode 
					tnTemp;

				do
				{
					tnTemp = TreeNode.Nodes[i2];				
					Sort(tnTemp, Comparer, 0, tnTemp.Nodes.Count - 1);
					i2++;
				} while (i2 < TreeNode.Nodes.Count);
			}
		}
	}
}
