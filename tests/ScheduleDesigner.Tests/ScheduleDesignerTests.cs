/*
 * Checks the print document's designer and its smart tag action list. The designer should cache a
 * single list bound to the component, and the list should offer DocumentName and PrintStyle with
 * display names, categories and descriptions. Writes through the list should reach the component
 * and raise ComponentChanged in a designer host, and a designer on some other component should
 * still yield a list, with no product.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinSchedule;
using Xunit;
using ActionList = Infragistics.Win.UltraWinSchedule.UltraSchedulePrintDocumentDesigner.UltraSchedulePrintDocumentActionList;

public class ScheduleDesignerTests
{
	private static UltraSchedulePrintDocumentDesigner NewDesigner(IComponent component)
	{
		UltraSchedulePrintDocumentDesigner designer = new UltraSchedulePrintDocumentDesigner();
		designer.Initialize(component);
		return designer;
	}

	private static DesignerActionPropertyItem[] Items(DesignerActionList list)
	{
		// Cast throws on any item that is not a property item, so every test using this helper
		// also checks that the list holds only property items.
		return list.GetSortedActionItems().Cast<DesignerActionPropertyItem>().ToArray();
	}

	[Fact]
	public void ActionLists_IsOneCachedListOnTheComponent()
	{
		UltraSchedulePrintDocument document = new UltraSchedulePrintDocument();
		UltraSchedulePrintDocumentDesigner designer = NewDesigner(document);

		DesignerActionListCollection lists = designer.ActionLists;

		// Two reads returning the same instance show the collection is built once and then reused.
		Assert.Same(lists, designer.ActionLists);
		ActionList list = Assert.IsType<ActionList>(Assert.Single(lists));
		Assert.Same(document, list.Component);
	}

	[Fact]
	public void ActionItems_AreTheTwoPropertiesWithNamesCategoriesAndDescriptions()
	{
		UltraSchedulePrintDocument document = new UltraSchedulePrintDocument();
		PropertyDescriptor documentName = TypeDescriptor.GetProperties(document)["DocumentName"];

		DesignerActionPropertyItem[] items = Items(NewDesigner(document).ActionLists[0]);

		Assert.Equal(new[] { "DocumentName", "PrintStyle" }, items.Select(i => i.MemberName));
		Assert.Equal(new[] { "Document Name", "Print Style" }, items.Select(i => i.DisplayName));
		// DocumentName's category and description come from PrintDocument's own attributes, read
		// through TypeDescriptor rather than written out. PrintStyle's come from the attributes
		// declared on UltraSchedulePrintDocument.
		Assert.Equal(new[] { documentName.Category, "Behavior" }, items.Select(i => i.Category));
		Assert.Equal(new[] { documentName.Description, "Determines the layout in which the schedule is printed." },
			items.Select(i => i.Description));
	}

	[Fact]
	public void SettingThroughTheList_ChangesTheComponentAndTellsTheDesignerHost()
	{
		using (DesignSurface surface = new DesignSurface())
		{
			// A designer host as a forms designer has it: a form as root, the print document on it.
			IDesignerHost host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
			IComponentChangeService changes = (IComponentChangeService)surface.GetService(typeof(IComponentChangeService));
			// The form is created first so that it becomes the root component, and the print
			// document is created as a component placed on it.
			host.CreateComponent(typeof(Form));
			UltraSchedulePrintDocument document = (UltraSchedulePrintDocument)host.CreateComponent(typeof(UltraSchedulePrintDocument));
			List<string> changed = new List<string>();
			// Records member names in the order the change service reports them, so the later
			// assert checks both which properties changed and their order.
			changes.ComponentChanged += (sender, e) => changed.Add(e.Member.Name);

			UltraSchedulePrintDocumentDesigner designer = Assert.IsType<UltraSchedulePrintDocumentDesigner>(host.GetDesigner(document));
			ActionList list = (ActionList)designer.ActionLists[0];
			list.DocumentName = "Week 12 rota";
			list.PrintStyle = SchedulePrintStyle.Weekly;

			Assert.Equal("Week 12 rota", document.DocumentName);
			Assert.Equal(SchedulePrintStyle.Weekly, document.PrintStyle);
			Assert.Equal(new[] { "DocumentName", "PrintStyle" }, changed);

			// Writing the component directly and reading back through the list shows that the
			// list's getters return the component's current values.
			document.DocumentName = "Month rota";
			document.PrintStyle = SchedulePrintStyle.Monthly;
			Assert.Equal("Month rota", list.DocumentName);
			Assert.Equal(SchedulePrintStyle.Monthly, list.PrintStyle);
		}
	}

	[Fact]
	public void OnAnotherComponent_TheListIsBuiltAroundNoProduct()
	{
		// A plain Component gives the list no product, yet its items still appear because the base
		// class reads property descriptors from the product type rather than from an instance.
		UltraSchedulePrintDocumentDesigner designer = NewDesigner(new Component());

		DesignerActionList list = (DesignerActionList)Assert.Single(designer.ActionLists);

		Assert.Null(list.Component);
		Assert.Equal(new[] { "DocumentName", "PrintStyle" }, Items(list).Select(i => i.MemberName));
	}
}
