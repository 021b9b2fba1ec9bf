using System;
using System.ComponentModel.Design;
using Infragistics.Win.UltraWinSchedule;

// Does a forms designer's part: creates the print document and its designer, lists the smart tag
// entries, sets both properties through the action list and shows the component's values.
namespace ScheduleDesignerExample
{
	internal static class Program
	{
		private static void Main()
		{
			UltraSchedulePrintDocument document = new UltraSchedulePrintDocument();
			UltraSchedulePrintDocumentDesigner designer = new UltraSchedulePrintDocumentDesigner();
			designer.Initialize(document);

			UltraSchedulePrintDocumentDesigner.UltraSchedulePrintDocumentActionList list =
				(UltraSchedulePrintDocumentDesigner.UltraSchedulePrintDocumentActionList)designer.ActionLists[0];
			foreach (DesignerActionItem item in list.GetSortedActionItems())
				Console.WriteLine("{0} [{1}]: {2}", item.DisplayName, item.Category, item.Description);

			list.DocumentName = "Week 12 rota";
			list.PrintStyle = SchedulePrintStyle.Weekly;
			Console.WriteLine("DocumentName = {0}", document.DocumentName);
			Console.WriteLine("PrintStyle = {0}", document.PrintStyle);
		}
	}
}
