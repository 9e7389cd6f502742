/*
 * Runs a low-priority background thread that raises Step about every 10 ms; the control passes
 * each step to its UI thread with BeginInvoke and advances the inner progress bar. StartBusy
 * starts a worker only when none exists. StopBusy signals the worker and drops the reference, so a
 * later StartBusy builds a new one while the old thread finishes its current wait.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Threading;

namespace Belnotor.Applications.Controls
{
	public class ExtendedBusyProgressBar : System.Windows.Forms.UserControl
	{
		private Work m_work;
		/// <summary>
		/// Created once and reused for every step. Its target is static, so the progress bar
		/// travels in the argument object instead of through this.
		/// </summary>
		private ProgressBarPerformStepDelegate m_progressBarPerformStepDelegate = new ProgressBarPerformStepDelegate(ProgressBarPerformStep);

		// Fields
		private System.Windows.Forms.ProgressBar BusyProgressBarCtrl;

		private class ProgressBarPerformStepArgs
		{
			public System.Windows.Forms.ProgressBar ProgressBar;

			public ProgressBarPerformStepArgs(System.Windows.Forms.ProgressBar progressBar)
			{
				ProgressBar = progressBar;
			}
		}

		private delegate void ProgressBarPerformStepDelegate(ProgressBarPerformStepArgs args);

		private class Work
		{
			public int Interval { get { return m_interval; } set { m_interval = value; } }

			public Thread Thread { get { return m_thread; } }

			public event EventHandler Step;

			private int m_interval = 10;
			private Thread m_thread;
			/// <summary>
			/// Volatile so the worker sees the flag that Stop sets from another thread; it is
			/// checked only after a step and its full wait.
			/// </summary>
			private volatile bool m_stop;

			public Work()
			{
			}

			public void Start()
			{
				m_thread = new Thread(new ThreadStart(DoWork));
				m_thread.Priority = ThreadPriority.Lowest;
				m_thread.IsBackground = true;
				m_thread.Name = "Worker";
				m_thread.Start();
			}

			public void Stop()
			{
				m_stop = true;
			}

			private void DoWork()
			{
				do
				{
					if (Step != null)
						Step.Invoke(this, EventArgs.Empty);
					DateTime startTime = DateTime.Now;
					TimeSpan durTime;
					do
					{
						Thread.Sleep(1);
						durTime = DateTime.Now - startTime;
					}
					while (durTime.TotalMilliseconds < m_interval);
				}
				while (!m_stop);
			}
		}

		public ExtendedBusyProgressBar()
		{
			InitializeComponent();
		}

		public void StartBusy()
		{
			if (m_work == null)
			{
				m_work = new Work();
				m_work.Step += new EventHandler(WorkStep);
				m_work.Start();
			}
		}

		public void StopBusy()
		{
			if (m_work != null)
			{
				m_work.Stop();
				m_work = null;
			}
		}

		private void WorkStep(object sender, EventArgs args)
		{
			try
			{
				BeginInvoke(m_progressBarPerformStepDelegate,
					new object[] { new ProgressBarPerformStepArgs(BusyProgressBarCtrl) });
			}
			catch (InvalidOperationException)
			{
				// No handle (not yet shown or already disposed): this step is skipped.
			}
		}

		private static void ProgressBarPerformStep(ProgressBarPerformStepArgs args)
		{
			// Counts up by one and resets once 100 is reached, so 99 becomes 100 and then 0.
			args.ProgressBar.Value = args.ProgressBar.Value + 1;
			if (args.ProgressBar.Value >= 100)
				args.ProgressBar.Value = 0;
		}

		private void InitializeComponent()
		{ 
			this.BusyProgressBarCtrl = new System.Windows.Forms.ProgressBar();
			this.SuspendLayout();
			// 
			// BusyProgressBarCtrl
			// 
			this.BusyProgressBarCtrl.Dock = System.Windows.Forms.DockStyle.Fill;
			this.BusyProgressBarCtrl.Location = new System.Drawing.Point(0, 0);
			this.BusyProgressBarCtrl.Name = "BusyProgressBarCtrl";
			this.BusyProgressBarCtrl.Size = new System.Drawing.Size(229, 22);
			this.BusyProgressBarCtrl.Step = 1;
			this.BusyProgressBarCtrl.Style = System.Windows.Forms.ProgressBarStyle.Marquee;
			this.BusyProgressBarCtrl.TabIndex = 9;
			this.BusyProgressBarCtrl.Value = 50;
			// 
			// ExtendedBusyProgressBar
			// 
			this.Controls.Add(this.BusyProgressBarCtrl);
			this.Name = "ExtendedBusyProgressBar";
			this.Size = new System.Drawing.Size(229, 22);
			this.ResumeLayout(false);
		}
	}
}
