using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace CSharpTests
{
    /// <summary>Drives the programs' windows from a test, on the test's thread.</summary>
    static class Ui
    {
        const BindingFlags Any = BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance;

        /// <summary>Handles the window messages waiting, for at least the time given.</summary>
        public static void Pump(int milliseconds = 0)
        {
            DateTime end = DateTime.Now.AddMilliseconds(milliseconds);
            do
            {
                Application.DoEvents();
                Thread.Sleep(5);
            } while (DateTime.Now < end);
        }

        public static T Get<T>(object owner, string field)
        {
            return (T)owner.GetType().GetField(field, Any).GetValue(owner);
        }

        public static void Call(object owner, string method, params object[] args)
        {
            owner.GetType().GetMethod(method, Any).Invoke(owner, args);
        }

        /// <summary>Raises a menu's Popup, as opening it does.</summary>
        public static void Open(MenuItem menu)
        {
            typeof(MenuItem).GetMethod("OnPopup", Any).Invoke(menu, new object[] { EventArgs.Empty });
        }

        /// <summary>
        /// Answers the modal windows shown from now on, in turn, from a timer on this thread.
        /// Each answer must close its window.
        /// </summary>
        public static void Answer(params Action<Form>[] answers)
        {
            Queue<Action<Form>> waiting = new Queue<Action<Form>>(answers);
            HashSet<Form> answered = new HashSet<Form>();
            System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 20 };
            timer.Tick += delegate
            {
                Form shown = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible && !answered.Contains(f));
                if (shown == null)
                    return;
                // A dialog shown again is answered again once it has been hidden.
                answered.Add(shown);
                EventHandler hidden = null;
                hidden = delegate
                {
                    answered.Remove(shown);
                    shown.VisibleChanged -= hidden;
                };
                shown.VisibleChanged += hidden;
                Action<Form> answer = waiting.Dequeue();
                if (waiting.Count == 0)
                    timer.Dispose();
                answer(shown);
            };
            timer.Start();
        }

        /// <summary>A key pressed in the window, as the message loop takes it: dialog keys first.</summary>
        public static void Press(Control window, Keys key)
        {
            System.Windows.Forms.Message down = System.Windows.Forms.Message.Create(window.Handle, 0x100, new IntPtr((int)key), IntPtr.Zero);
            if (window.PreProcessControlMessage(ref down) != PreProcessControlState.MessageProcessed)
                Call(window, "WndProc", down);
        }

        /// <summary>The text of a message box.</summary>
        public static string Message(Form box)
        {
            return Get<string>(box, "msgbox_text");
        }
    }
}
