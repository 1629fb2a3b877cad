/*
 * Checks CTreeNodeSorter.Sort on hand-built trees, using ByText for an ordinal order by Text and
 * Shape to print a tree with its children in parentheses.
 */
using System.Collections;
using System.Windows.Forms;
using Crafty.Miscellaneous;
using Xunit;

public class TreeNodeSorterTests
{
	class ByText : IComparer
	{
		public int Compare(object x, object y) => string.CompareOrdinal(((TreeNode)x).Text, ((TreeNode)y).Text);
	}

	/// <summary>
	/// For example, root with children a and b, where b has child c, prints "root(a b(c))"; TrimEnd
	/// drops the space after the last child.
	/// </summary>
	static string Shape(TreeNode node)
	{
		string shape = node.Text;
		if (node.Nodes.Count != 0)
		{
			shape += "(";
			foreach (TreeNode child in node.Nodes)
				shape += Shape(child) + " ";
			shape = shape.TrimEnd() + ")";
		}
		return shape;
	}

	[Fact]
	public void EveryLevelIsSortedWithEqualAndSingleNodesKept()
	{
		TreeNode root = new TreeNode("root", new[] {
			new TreeNode("c", new[] { new TreeNode("z"), new TreeNode("y"), new TreeNode("x") }),
			new TreeNode("a"),
			new TreeNode("b", new[] { new TreeNode("only") }),
			new TreeNode("a", new[] { new TreeNode("q"), new TreeNode("p") }) });

		// The c and a nodes must come out sorted too, so Sort has to reach every level, not just
		// the root's children.
		CTreeNodeSorter.Sort(root, new ByText());

		// The two equal "a" nodes may come in either order; both stay, each with its children.
		string shape = Shape(root);
		Assert.True(shape == "root(a a(p q) b(only) c(x y z))" || shape == "root(a(p q) a b(only) c(x y z))", shape);
	}

	[Fact]
	public void ASingleOrEmptyNodeIsLeftAsItIs()
	{
		// A lone child and a node without children must come back in the same shape.
		TreeNode single = new TreeNode("root", new[] { new TreeNode("one") });
		TreeNode empty = new TreeNode("empty");

		CTreeNodeSorter.Sort(single, new ByText());
		CTreeNodeSorter.Sort(empty, new ByText());

		Assert.Equal("root(one)", Shape(single));
		Assert.Equal("empty", Shape(empty));
	}
}
