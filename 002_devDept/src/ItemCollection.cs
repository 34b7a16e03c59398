/*
 * Wraps an array of model items that stays null until assigned, so GetItem and GetCount need it
 * set first.
 */
#pragma warning disable 0168
using devDept.Geometry;
using devDept.Velsadex.Entities;
using devDept.Graphics;


sealed class ItemCollection
{
	public ModelItem[] Items;

	public ItemCollection()
	{
		this.Items = null;
	}

	public ModelItem GetItem(int index1)
	{
		return Items[index1];
	}

    public int GetCount()
	{
		return this.Items.Length;
	}
}
#pragma warning restore 0168
