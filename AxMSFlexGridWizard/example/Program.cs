// Puts an AxSubWizard on a form and asks it to sort. No ActiveX host creates the OCX here,
// so this prints what the control itself answers.
using System;
using System.Windows.Forms;
using AxMSFlexGridWizard;

static class Program
{
    static void Run(string step, Action action)
    {
        try
        {
            action();
            Console.WriteLine(step + ": done");
        }
        catch (Exception e)
        {
            Console.WriteLine(step + ": " + e.GetType().FullName + ": " + e.Message);
        }
    }

    [STAThread]
    static void Main()
    {
        using (var form = new Form { Text = "AxSubWizard" })
        {
            var wizard = new AxSubWizard();
            form.Controls.Add(wizard);
            Run("DoSort", wizard.DoSort);
            // Making the control's window is where a host creates the OCX and attaches its interfaces.
            Run("Create window", () => { var handle = wizard.Handle; });
            Run("DoSort", wizard.DoSort);
        }
    }
}
