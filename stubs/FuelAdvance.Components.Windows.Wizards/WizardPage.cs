// Stands in for the FuelAdvance wizard controls (outside code that no registry serves): written from its callers.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace FuelAdvance.Components.Windows.Wizards
{
	/// <summary>
	/// A page shown by a WizardHostControl. Its Next and Back handlers choose the page to move to
	/// through WizardButtonClickedEventArgs.TargetPage.
	/// </summary>
	public class WizardPage : UserControl
	{
		private readonly WizardButtonState backButtonState = new WizardButtonState("< &Back");
		private readonly WizardButtonState nextButtonState = new WizardButtonState("&Next >");
		private readonly WizardButtonState cancelButtonState = new WizardButtonState("Cancel");
		internal WizardHostControl activeHost;

		public event EventHandler PageEntered;
		public event CancelEventHandler PageLeaving;
		public event WizardButtonClickedEventHandler NextClicked;
		public event WizardButtonClickedEventHandler BackClicked;

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public WizardButtonState BackButtonState
		{
			get { return backButtonState; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public WizardButtonState NextButtonState
		{
			get { return nextButtonState; }
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public WizardButtonState CancelButtonState
		{
			get { return cancelButtonState; }
		}

		/// <summary>
		/// The host showing this page, or null while the page is not shown.
		/// </summary>
		[Browsable(false)]
		public WizardHostControl ActiveHost
		{
			get { return activeHost; }
		}

		protected virtual void OnNextClicked(WizardButtonClickedEventArgs e)
		{
			if (NextClicked != null)
				NextClicked(this, e);
		}

		protected virtual void OnBackClicked(WizardButtonClickedEventArgs e)
		{
			if (BackClicked != null)
				BackClicked(this, e);
		}

		/// <summary>
		/// Unless cancelled, the host reports the cancel to its owner.
		/// </summary>
		protected virtual void OnCancelClicked(CancelEventArgs e)
		{
			if (!e.Cancel && activeHost != null)
				activeHost.RaiseCancelClicked();
		}

		internal void ClickNext(WizardButtonClickedEventArgs e)
		{
			OnNextClicked(e);
		}

		internal void ClickBack(WizardButtonClickedEventArgs e)
		{
			OnBackClicked(e);
		}

		internal void ClickCancel()
		{
			OnCancelClicked(new CancelEventArgs());
		}

		internal void Enter(WizardHostControl host)
		{
			activeHost = host;
			backButtonState.Bind(host.BackButton);
			nextButtonState.Bind(host.NextButton);
			cancelButtonState.Bind(host.CancelButton);
			if (PageEntered != null)
				PageEntered(this, EventArgs.Empty);
		}

		/// <summary>
		/// Returns false when a PageLeaving handler cancels.
		/// </summary>
		internal bool Leave(WizardHostControl host)
		{
			CancelEventArgs e = new CancelEventArgs();
			if (PageLeaving != null)
				PageLeaving(this, e);
			if (e.Cancel)
				return false;
			if (activeHost == host)
			{
				activeHost = null;
				backButtonState.Bind(null);
				nextButtonState.Bind(null);
				cancelButtonState.Bind(null);
			}
			return true;
		}
	}
}
