#region Using directives

using System.ComponentModel;
using System.ComponentModel.Design;

#endregion // Using directives

namespace Infragistics.Win.UltraWinSchedule.Design
{
	/// <summary>
	/// Base of the smart tag action lists of the schedule components: holds the product component and
	/// reads and writes its properties by name.
	/// </summary>
	/// <typeparam name="T">Type of the product component</typeparam>
	public abstract class UltraScheduleActionListBase<T> : DesignerActionList where T : class, IComponent
	{
		private readonly T product;

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="product">The product component whose properties the list shows</param>
		protected UltraScheduleActionListBase(T product)
			: base(product)
		{
			this.product = product;
		}

		/// <summary>
		/// Returns the items of the smart tag panel, as built by <see cref="CreateActionItems"/>.
		/// </summary>
		public override DesignerActionItemCollection GetSortedActionItems()
		{
			DesignerActionItemCollection actionItems = new DesignerActionItemCollection();
			this.CreateActionItems(actionItems);
			return actionItems;
		}

		/// <summary>
		/// Adds the list's items; the base list has none of its own.
		/// </summary>
		/// <param name="actionItems">Collection that receives the items</param>
		protected virtual void CreateActionItems(DesignerActionItemCollection actionItems)
		{
		}

		/// <summary>
		/// Returns the category of the product's property of that name.
		/// </summary>
		protected string GetCategory(string propertyName)
		{
			return GetProperty(propertyName).Category;
		}

		/// <summary>
		/// Returns the description of the product's property of that name.
		/// </summary>
		protected string GetDescription(string propertyName)
		{
			return GetProperty(propertyName).Description;
		}

		/// <summary>
		/// Reads the product's reference-type property of that name.
		/// </summary>
		protected V GetReferenceTypeValue<V>(string propertyName) where V : class
		{
			return (V)GetProperty(propertyName).GetValue(this.product);
		}

		/// <summary>
		/// Reads the product's value-type property of that name.
		/// </summary>
		protected V GetValueTypeValue<V>(string propertyName) where V : struct
		{
			return (V)GetProperty(propertyName).GetValue(this.product);
		}

		/// <summary>
		/// Writes the product's property of that name through its property descriptor, so that the
		/// designer host is told of the change (and can undo it).
		/// </summary>
		protected void SetValue(string propertyName, object value)
		{
			GetProperty(propertyName).SetValue(this.product, value);
		}

		// The descriptor comes from the product type, so the property's attributes can be read even
		// when the list holds no product.
		private static PropertyDescriptor GetProperty(string propertyName)
		{
			return TypeDescriptor.GetProperties(typeof(T))[propertyName];
		}
	}
}
