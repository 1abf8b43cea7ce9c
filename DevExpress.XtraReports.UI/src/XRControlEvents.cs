using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;

namespace DevExpress.XtraReports.UI {
    /// <summary>
    /// The scripts attached to a control's events. Each script property names its event through
    /// an EventScript attribute, which overrides inherit.
    /// </summary>
    public class XRControlEvents {
        string textChanged = string.Empty;
        protected string htmlItemCreated = string.Empty;

        public XRControlEvents(XRControl control) { }
        [EventScript(typeof(XRControl), "TextChanged"), DefaultValue("")]
        public virtual string OnTextChanged { get { return textChanged; } set { textChanged = value; } }
        [EventScript(typeof(XRControl), "HtmlItemCreated"), DefaultValue("")]
        public virtual string OnHtmlItemCreated { get { return htmlItemCreated; } set { htmlItemCreated = value; } }

        /// <summary>The script attached to the event, or null where no property belongs to it.</summary>
        public string GetProcName(string eventName) {
            return Scripts().Where(script => script.Key == eventName).Select(script => script.Value).FirstOrDefault();
        }
        /// <summary>True while no script is attached.</summary>
        public bool IsDefault() {
            return Scripts().All(script => string.IsNullOrEmpty(script.Value));
        }
        IEnumerable<KeyValuePair<string, string>> Scripts() {
            foreach(PropertyInfo property in GetType().GetProperties()) {
                EventScriptAttribute attribute = (EventScriptAttribute)Attribute.GetCustomAttribute(property, typeof(EventScriptAttribute), true);
                if(attribute != null)
                    yield return new KeyValuePair<string, string>(attribute.EventName, (string)property.GetValue(this, null));
            }
        }
    }
}
