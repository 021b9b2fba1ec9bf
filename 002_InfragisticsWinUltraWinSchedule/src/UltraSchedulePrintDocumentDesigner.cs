#region Using directives

using System;
using System.ComponentModel;
using Infragistics.Shared;
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using Infragistics.Win.UltraWinSchedule.Design;
using Infragistics.Win;
using System.Security.Permissions;
using DesignerVerb = System.ComponentModel.Design.DesignerVerb;

#endregion // Using directives

namespace Infragistics.Win.UltraWinSchedule
{
	/// <summary>
	/// Designer for the UltraSchedulePrintDocument component.
	/// </summary>
	[PermissionSet(SecurityAction.InheritanceDemand, Name = "FullTrust")]
	[PermissionSet(SecurityAction.LinkDemand, Name = "FullTrust")]
	public class UltraSchedulePrintDocumentDesigner : Infragistics.Shared.UltraComponentDesigner
    {
		private DesignerActionListCollection actionLists;
        /// <summary>
        /// Access to the lists of actions for the print document object.
        /// </summary>
        public override DesignerActionListCollection ActionLists
		{
			get
			{
				if (null == this.actionLists)
				{
					this.actionLists = new DesignerActionListCollection();
					// Built once and cached, so the designer keeps returning the same action list;
					// if Component is not an UltraSchedulePrintDocument, the cast yields null and
					// the list is built around a null product.
					this.actionLists.Add(new UltraSchedulePrintDocumentActionList(this.Component as UltraSchedulePrintDocument));
				}

				return this.actionLists;
			}
		}

		#region UltraSchedulePrintDocumentActionList

		/// <summary>
		/// Provides quick actions for the UltraSchedulePrintDocument component.
		/// </summary>
		[PermissionSet(SecurityAction.InheritanceDemand, Name = "FullTrust")]
		[PermissionSet(SecurityAction.LinkDemand, Name = "FullTrust")]
		public class UltraSchedulePrintDocumentActionList : UltraScheduleActionListBase<UltraSchedulePrintDocument>
		{
			#region Constructor

			/// <summary>
			/// Constructor.
			/// </summary>
			/// <param name="product">UltraSchedulePrintDocument product component</param>
			public UltraSchedulePrintDocumentActionList(UltraSchedulePrintDocument product)
				: base(product)
			{
			}
			#endregion Constructor

			#region CreateActionItems

			/// <summary>
			/// Creates the action list items
			/// </summary>
			/// <param name="actionItems">Action items collection. Cantains the items that will be displayed
			/// in the smart tag action list.</param>
			/// <remarks>In this method we add our design-time action items (corresponding to our exposed
			/// design time properties)</remarks>
			protected override void CreateActionItems(DesignerActionItemCollection actionItems)
			{
				// Base items are added first, so they appear above this component's own entries in
				// the panel.
				base.CreateActionItems(actionItems);

				// The first argument of each item must equal the name of a public property on this
				// action list, since the smart tag panel binds to the action list property by that
				// name.
				actionItems.Add(
					new DesignerActionPropertyItem("DocumentName",
						SR.GetString("UltraSchedulePrintDocumentActionList_P_DocumentName_DisplayName"),
						GetCategory("DocumentName"),
						GetDescription("DocumentName")));

				actionItems.Add(
					new DesignerActionPropertyItem("PrintStyle",
						SR.GetString("UltraSchedulePrintDocumentActionList_P_PrintStyle_DisplayName"),
						GetCategory("PrintStyle"),
						GetDescription("PrintStyle")));
			}

			#endregion // CreateActionItems

			#region Properties

			/// <summary>
			/// Gets or sets the name of the document.
			/// </summary>
			public string DocumentName
			{
				// The string passed here must match the property name exactly, because it names
				// the component property being read and written; a mismatch breaks the panel entry
				// at design time.
				get { return this.GetReferenceTypeValue<string>("DocumentName"); }
				set { this.SetValue("DocumentName", value); }
			}

			/// <summary>
			/// Gets or sets a value indicating how to print the control.
			/// </summary>
			public SchedulePrintStyle PrintStyle
			{
				// PrintStyle is a value type, so it goes through the value-type getter rather than
				// the reference-type one used for DocumentName.
				get { return this.GetValueTypeValue<SchedulePrintStyle>("PrintStyle"); }
				set { this.SetValue("PrintStyle", value); }
			}
			#endregion // Properties
		}
		#endregion //UltraSchedulePrintDocumentActionList
	}
}
