using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Common;
using Xunit;

namespace Belnotor.Applications.PMplus.Wizard.Tests
{
    public class WizardTests
    {
        // The smallest host: each page is a form with a WizardpageControl, added to a WizardBase
        // in order, as the add-in's wizards build theirs.
        private static WizardBase NewWizard(params WizardpageControl.PageType[] types)
        {
            var wiz = new WizardBase(1, new Resource("DE"));
            foreach (var type in types)
            {
                var page = new WizardpageControl { Dock = DockStyle.Fill };
                page.PageTypeValue = type;
                var form = new Form { Text = "Seite", ClientSize = page.Size };
                form.Controls.Add(page);
                wiz.AddWizardForm(form);
            }
            return wiz;
        }

        // Runs body (which shows modal forms) while a timer works off the steps one by one; each
        // step gets the top visible form, once it differs from the one the last step acted on.
        private static void Drive(Action body, params Func<Form, bool>[] steps)
        {
            int i = 0;
            Form last = null;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                if (top != null && top != last && i < steps.Length && steps[i](top)) { i++; last = top; }
            };
            timer.Start();
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            Assert.Equal(steps.Length, i);
        }

        private static Func<Form, bool> Click(List<string> seen, Func<WizardpageControl, Button> button)
        {
            return top =>
            {
                var page = top.Controls.OfType<WizardpageControl>().FirstOrDefault();
                if (page == null) return false;
                seen.Add(WizardBase.CurrentPage + ":" + (page.WizardpageImage != null) + ":" + page.ShowHelpButton + ":" + page.NextButtonText);
                // Clicked after the tick returns: Mono fires no tick while one runs, and the click may
                // open a modal box.
                top.BeginInvoke((Action)button(page).PerformClick);
                return true;
            };
        }

        private static Func<Form, bool> Answer(DialogResult answer)
        {
            return top =>
            {
                if (top.GetType().Name != "MessageBoxForm") return false;
                top.BeginInvoke((Action)top.Controls.OfType<Button>().First(b => b.Text.Replace("&", "") == answer.ToString()).PerformClick);
                return true;
            };
        }

        [Fact]
        public void PagesMoveForwardAndBackAndFinish()
        {
            var wiz = NewWizard(WizardpageControl.PageType.Wizard, WizardpageControl.PageType.Wizard, WizardpageControl.PageType.Result);
            var seen = new List<string>();
            Drive(() => wiz.StartWizard(1),
                Click(seen, p => p.NextButton), Click(seen, p => p.BackButton), Click(seen, p => p.NextButton),
                Click(seen, p => p.NextButton), Click(seen, p => p.NextButton));
            Assert.Equal(new[] { "1:True:True:&Weiter >", "2:True:True:&Weiter >", "1:True:True:&Weiter >", "2:True:True:&Weiter >", "3:True:True:&Fertigstellen" }, seen);
            Assert.Equal(3, wiz.ExitPage);
            Assert.Equal(0, WizardBase.CurrentPage);
        }

        [Fact]
        public void CancelAsksAndEndsOnlyOnYes()
        {
            var wiz = NewWizard(WizardpageControl.PageType.Wizard, WizardpageControl.PageType.Wizard);
            var seen = new List<string>();
            Drive(() => wiz.StartWizard(1),
                Click(seen, p => p.NextButton), Click(seen, p => p.CancelButton), Answer(DialogResult.No),
                Click(seen, p => p.CancelButton), Answer(DialogResult.Yes));
            // No keeps page 2 open, Yes ends the wizard there.
            Assert.Equal(new[] { "1", "2", "2" }, seen.Select(s => s.Split(':')[0]));
            Assert.Equal(2, wiz.ExitPage);
            Assert.Equal(WizardBase.PageCloseMode.Close, WizardBase.CloseResult);
        }

        [Fact]
        public void HelpButtonOpensTheHelpOfThePage()
        {
            var wiz = NewWizard(WizardpageControl.PageType.Result);
            var seen = new List<string>();
            string caption = null;
            // No manual lies in out/Documentation, so the help viewer reports the missing PDF.
            Drive(() => wiz.StartWizard(1),
                Click(seen, p => p.HelpButton),
                top => { caption = top.Text; return Answer(DialogResult.OK)(top); },
                Click(seen, p => p.NextButton));
            Assert.Contains("Hilfe", caption);
            Assert.Equal(new[] { "1:True:True:&Fertigstellen", "1:True:True:&Fertigstellen" }, seen);
        }
    }
}
