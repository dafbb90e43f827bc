/*
 * Registers a design-time verb that opens an about box for the component being designed.
 */
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;

namespace C1.C1Pdf.Design
{
	internal class PdfDocumentDesigner : ComponentDesigner
	{
		public override void Initialize(IComponent component)
		{
			// Base initialization must run first, because it sets the Component property that
			// ShowAboutBox later passes on.
			base.Initialize(component);
			this.Verbs.Add(new DesignerVerb(C1.Util.Localization.H.hd("About C1PdfDocument..."), new EventHandler(ShowAboutBox)));
		}

		void ShowAboutBox(object sender, EventArgs e)
		{
			C1.Win.ProviderInfo.ShowAboutBox(this.Component);
		}
	}
}
