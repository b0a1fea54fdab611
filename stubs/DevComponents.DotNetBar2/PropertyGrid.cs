// Stand-in for the DevComponents DotNetBar property grid: AdvPropertyGrid over the WinForms
// PropertyGrid, with PropertySettings whose ValueEditor (a PropertyValueEditor creating an
// IPropertyValueEditor control) edits the named property in a drop-down.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DevComponents.DotNetBar
{
    /// <summary>A control that edits one property value.</summary>
    public interface IPropertyValueEditor
    {
        Font EditorFont { get; set; }
        bool IsEditorFocused { get; }
        void FocusEditor();
        object EditValue { get; set; }
        event EventHandler EditValueChanged;
    }

    /// <summary>Makes the editor control of a property.</summary>
    public abstract class PropertyValueEditor
    {
        public abstract IPropertyValueEditor CreateEditor(PropertyDescriptor propertyDescriptor, object targetObject);
    }

    /// <summary>Settings of one property of the grid, found by its name.</summary>
    public class PropertySettings
    {
        public PropertySettings(string propertyName) { PropertyName = propertyName; }
        public string PropertyName { get; set; }
        public PropertyValueEditor ValueEditor { get; set; }
    }

    public class PropertySettingsCollection : Collection<PropertySettings>
    {
        readonly AdvPropertyGrid m_Owner;
        internal PropertySettingsCollection(AdvPropertyGrid owner) { m_Owner = owner; }
        internal PropertySettings this[string propertyName]
        {
            get { foreach (var s in this) if (s.PropertyName == propertyName) return s; return null; }
        }
        protected override void InsertItem(int index, PropertySettings item) { base.InsertItem(index, item); m_Owner.RebindObjects(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); m_Owner.RebindObjects(); }
    }

    /// <summary>A property grid whose PropertySettings give properties a value editor. SelectedObject(s)
    /// read back the objects set; PropertyValueChanged names the property.</summary>
    public class AdvPropertyGrid : PropertyGrid, ISupportInitialize
    {
        object[] m_Objects = new object[0];

        public AdvPropertyGrid()
        {
            PropertySettings = new PropertySettingsCollection(this);
        }
        public PropertySettingsCollection PropertySettings { get; }
        public ePropertyGridHelpType HelpType
        {
            // Any value other than None just shows the WinForms help pane, and the getter reports
            // SuperTooltip whenever that pane shows, so the value set is not always the one read
            // back, unlike DotNetBar's property.
            get { return HelpVisible ? ePropertyGridHelpType.SuperTooltip : ePropertyGridHelpType.None; }
            set { HelpVisible = value != ePropertyGridHelpType.None; }
        }
        /// <summary>
        /// SearchBoxVisible and SubPropertiesDefaultSort are stored only: no search box is shown
        /// and sub-properties keep the base grid's order, unlike DotNetBar's AdvPropertyGrid.
        /// </summary>
        public bool SearchBoxVisible { get; set; }
        public ePropertySort SubPropertiesDefaultSort { get; set; }
        public Color GridLinesColor { get { return LineColor; } set { LineColor = value; } }
        public new ePropertySort PropertySort
        {
            get { return base.PropertySort == System.Windows.Forms.PropertySort.Alphabetical ? ePropertySort.Alphabetical : ePropertySort.Categorized; }
            set { base.PropertySort = value == ePropertySort.Alphabetical ? System.Windows.Forms.PropertySort.Alphabetical : System.Windows.Forms.PropertySort.Categorized; }
        }

        public new event PropertyChangedEventHandler PropertyValueChanged;

        public void BeginInit() { }
        public void EndInit() { }

        public new object SelectedObject
        {
            get { return m_Objects.Length > 0 ? m_Objects[0] : null; }
            set { SelectedObjects = value == null ? null : new[] { value }; }
        }
        public new object[] SelectedObjects
        {
            get { return m_Objects; }
            set { m_Objects = value ?? new object[0]; RebindObjects(); }
        }

        /// <summary>Shows the objects in the base grid, through a view that applies the property settings.</summary>
        internal void RebindObjects()
        {
            object[] shown = new object[m_Objects.Length];
            for (int i = 0; i < m_Objects.Length; i++)
                shown[i] = PropertySettings.Count == 0 || m_Objects[i] == null ? m_Objects[i] : new SettingsView(this, m_Objects[i]);
            if (shown.Length == 1) base.SelectedObject = shown[0];
            else base.SelectedObjects = shown;
        }

        /// <summary>Re-reads the property values of the selected objects.</summary>
        public void RefreshPropertyValues() { Refresh(); }

        /// <summary>Mono's Refresh reselects the bare objects: they are shown again through the settings.</summary>
        public override void Refresh() { base.Refresh(); RebindObjects(); }

        protected override void OnPropertyValueChanged(PropertyValueChangedEventArgs e)
        {
            base.OnPropertyValueChanged(e);
            RaisePropertyValueChanged(e.ChangedItem?.PropertyDescriptor?.Name ?? e.ChangedItem?.Label);
        }

        internal void RaisePropertyValueChanged(string name)
        {
            PropertyValueChanged?.Invoke(this, new PropertyChangedEventArgs(name));
        }

        /// <summary>The object seen through the grid's property settings.</summary>
        sealed class SettingsView : CustomTypeDescriptor
        {
            readonly AdvPropertyGrid m_Grid;
            readonly object m_Target;
            public SettingsView(AdvPropertyGrid grid, object target) : base(TypeDescriptor.GetProvider(target).GetTypeDescriptor(target))
            {
                m_Grid = grid;
                m_Target = target;
            }
            public override object GetPropertyOwner(PropertyDescriptor pd) { return m_Target; }
            public override PropertyDescriptorCollection GetProperties() { return GetProperties(null); }
            public override PropertyDescriptorCollection GetProperties(Attribute[] attributes)
            {
                var list = new List<PropertyDescriptor>();
                foreach (PropertyDescriptor pd in attributes == null ? TypeDescriptor.GetProperties(m_Target) : TypeDescriptor.GetProperties(m_Target, attributes))
                {
                    PropertySettings s = m_Grid.PropertySettings[pd.Name];
                    if (s == null) list.Add(pd);
                    else list.Add(new SettingsProperty(m_Grid, pd, s));
                }
                return new PropertyDescriptorCollection(list.ToArray());
            }
            public override string ToString() { return m_Target.ToString(); }
        }

        sealed class SettingsProperty : PropertyDescriptor
        {
            readonly PropertyDescriptor m_Inner;
            readonly PropertySettings m_Settings;
            internal readonly AdvPropertyGrid Grid;
            public SettingsProperty(AdvPropertyGrid grid, PropertyDescriptor inner, PropertySettings settings)
                : base(inner, settings.ValueEditor != null ? new Attribute[] { new EditorAttribute(typeof(HostedValueEditor), typeof(UITypeEditor)) } : null)
            {
                Grid = grid;
                m_Inner = inner;
                m_Settings = settings;
            }
            public PropertySettings Settings { get { return m_Settings; } }
            public PropertyDescriptor Inner { get { return m_Inner; } }
            public override Type ComponentType { get { return m_Inner.ComponentType; } }
            public override bool IsReadOnly { get { return m_Settings.ValueEditor == null && m_Inner.IsReadOnly; } }
            public override Type PropertyType { get { return m_Inner.PropertyType; } }
            public override bool CanResetValue(object component) { return m_Inner.CanResetValue(component); }
            public override object GetValue(object component) { return m_Inner.GetValue(component); }
            public override void ResetValue(object component) { m_Inner.ResetValue(component); }
            public override void SetValue(object component, object value) { if (!m_Inner.IsReadOnly) m_Inner.SetValue(component, value); }
            public override bool ShouldSerializeValue(object component) { return m_Inner.ShouldSerializeValue(component); }
        }

        /// <summary>Opens the property's IPropertyValueEditor control in the grid's drop-down.</summary>
        sealed class HostedValueEditor : UITypeEditor
        {
            public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context) { return UITypeEditorEditStyle.DropDown; }
            public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
            {
                var prop = context?.PropertyDescriptor as SettingsProperty;
                var service = provider?.GetService(typeof(IWindowsFormsEditorService)) as IWindowsFormsEditorService;
                if (prop == null || service == null) return value;
                object target = context.Instance;
                IPropertyValueEditor editor = prop.Settings.ValueEditor.CreateEditor(prop.Inner, target);
                var control = editor as Control;
                if (control == null) return value;
                bool changed = false;
                editor.EditValue = value;
                editor.EditValueChanged += (s, e) => changed = true;
                service.DropDownControl(control);
                object result = changed ? editor.EditValue : value;
                // A changed value is reported by the grid as it stores it; an edit that leaves the
                // value equal is reported here.
                if (changed && Equals(result, value)) prop.Grid.RaisePropertyValueChanged(prop.Name);
                control.Dispose();
                return result;
            }
        }
    }
}
