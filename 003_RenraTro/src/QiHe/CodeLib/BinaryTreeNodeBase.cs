namespace QiHe.CodeLib
{
	/// <summary>
	/// 二元树节点的基类。
	/// </summary>
	/// <typeparam name="TItem">树节点的数据类型</typeparam>
	/// <typeparam name="TTreeNode">树节点的类型</typeparam>
	public class BinaryTreeNodeBase<TItem, TTreeNode> 
	where TTreeNode : BinaryTreeNodeBase<TItem, TTreeNode> 
	{
		/// <summary>
		/// TTreeNode is the derived node class itself, so the links are typed as that class without
		/// casts.
		/// </summary>
		public TItem Data;
		public TTreeNode Parent;
		public TTreeNode Left;
		public TTreeNode Right;

		/// <summary>
		/// 当前节点是否是父节点的左子节点。
		/// </summary>
		public bool IsLeftChild
		{
			// This needs a non-null Parent, so calling it on a root node throws
			// NullReferenceException.
			get { return this == Parent.Left; }
		}

		/// <summary>
		/// 当前节点是否是父节点的右子节点。
		/// </summary>
		public bool IsRightChild
		{
			// Same parent requirement as IsLeftChild.
			get { return this == Parent.Right; }
		}
	}
}
