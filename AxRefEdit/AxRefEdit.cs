/*
 * Exposes a COM control, created by its class ID, as a Windows Forms control by deriving from
 * AxHost. Property and method calls go through the typed interface held in ocx, which
 * AttachInterfaces fills in once the host has created the control. Events travel the other way:
 * CreateSink connects a sink object to the control's connection point, and the internal Raise
 * methods pass each event to the handlers stored in the private delegate fields. Until ocx is set,
 * every wrapper member throws InvalidActiveXStateException, except the five overridden Control
 * properties (BackColor, Enabled, Font, ForeColor, Text), which fall back to the base control's
 * values. Colors, fonts and pictures are converted between .NET and OLE forms with the AxHost
 * helper methods.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using MSForms = Microsoft.Vbe.Interop.Forms;

namespace AxRefEdit
{
	/// <summary>
	/// The Clsid attribute names the same class ID the constructor passes to AxHost, so the
	/// designer and the runtime host create the same COM class; DesignTimeVisible lets the control
	/// appear on the toolbox and design surface. Members whose names would clash with inherited
	/// Control members carry a Ctl prefix or an Event suffix, so both the WinForms member and the
	/// COM member stay reachable.
	/// </summary>
	[DesignTimeVisible(true), AxHost.Clsid("{00024512-0000-0000-c000-000000000046}")]
	public class AxRefEdit : AxHost
	{
		/// <summary>
		/// Typed interface to the hosted COM object. It stays null until AttachInterfaces casts
		/// GetOcx() successfully, and nearly every member checks it before use.
		/// </summary>
		private RefEdit.IRefDummy ocx;
		/// <summary>
		/// Sink object built in CreateSink with a back reference to this control. It is kept in a
		/// field so it stays referenced for as long as the connection point holds it.
		/// </summary>
		private AxRefEditEventMulticaster eventMulticaster;
		/// <summary>
		/// Connection handle returned when the sink is attached. DetachSink calls Disconnect on it;
		/// it stays null if the connection in CreateSink failed.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// Backing delegates for the twelve public events. The custom add and remove accessors
		/// below combine handlers into these fields, and the Raise methods read them to call
		/// subscribers.
		/// </summary>
		private RefEvents_MouseUpEventHandler mouseUpEvent;
		private RefEvents_MouseMoveEventHandler mouseMoveEvent;
		private RefEvents_MouseDownEventHandler mouseDownEvent;
		private RefEvents_KeyUpEventHandler keyUpEvent;
		private RefEvents_KeyPressEventHandler keyPressEvent;
		private RefEvents_KeyDownEventHandler keyDownEvent;
		private RefEvents_ErrorEventHandler errorEvent;
		/// <summary>
		/// DropButtonClick and Change use the plain EventHandler type, so their handlers receive
		/// only a sender and an EventArgs with no event-specific data.
		/// </summary>
		private EventHandler dropButtonClickEvent;
		private RefEvents_DblClickEventHandler dblClickEvent;
		private EventHandler changeEvent;
		private RefEvents_BeforeDropOrPasteEventHandler beforeDropOrPasteEvent;
		private RefEvents_BeforeDragOverEventHandler beforeDragOverEvent;

		/// <summary>
		/// Hidden serialization keeps the designer from writing an assignment for this property
		/// into generated code. DispId binds it to a member of the COM dispatch interface, and
		/// Bindable marks it available for data binding.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-500), Bindable(BindableSupport.Yes)]
		public virtual bool AutoSize
		{
			// Each plain wrapper getter follows this pattern: throw InvalidActiveXStateException
			// with the property name and PropertyGet when there is no interface yet, otherwise
			// return the COM value unchanged.
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoSize), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutoSize;
			}
			// Setters mirror the getters but report PropertySet. No value is stored on the .NET
			// side, so a set made before the control exists is lost with the exception rather than
			// applied later.
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoSize), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoSize = value;
			}
		}

		/// <summary>
		/// Boolean pass-through to the COM property of the same name; it has no local state or
		/// validation.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(217), Bindable(BindableSupport.Yes)]
		public virtual bool AutoTab
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoTab), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutoTab;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoTab), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoTab = value;
			}
		}

		/// <summary>
		/// Same pass-through pattern as AutoTab.
		/// </summary>
		[DispId(218), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool AutoWordSelect
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoWordSelect), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.AutoWordSelect;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(AutoWordSelect), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.AutoWordSelect = value;
			}
		}

		/// <summary>
		/// Overrides Control.BackColor, so it stays visible in the property grid. ComAliasName
		/// records that the COM side holds the color as a 32-bit integer, which is why conversions
		/// appear in both accessors.
		/// </summary>
		[DispId(-501), Browsable(true), ComAliasName("System.Int32"), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override Color BackColor
		{
			// Unlike the plain wrappers, this getter never throws: without a usable interface it
			// returns the color stored on the base control.
			get
			{
				// PropsValid reports whether the hosted control is far enough along for its
				// properties to be read; while it is false the base value is returned even if ocx
				// is already set.
				if (ocx != null && base.PropsValid())
				{
					// The signed COM value is reinterpreted as unsigned before conversion. For
					// example, -2147483643 becomes 0x80000005, which GetColorFromOleColor turns
					// into the system Window color instead of reading it as a negative number.
					return GetColorFromOleColor((uint)ocx.BackColor);
				}
				return base.BackColor;
			}
			set
			{
				// The base value is written first so the color survives when ocx is still null,
				// and so the getter's fallback returns what was last set.
				base.BackColor = value;
				if (ocx != null)
				{
					// ColorTranslator-style conversion gives an OLE value in 0x00BBGGRR order:
					// Color.Red becomes 255, and a system color such as Window becomes 0x80000005,
					// which the int cast in the default unchecked context stores as -2147483643.
					ocx.BackColor = (int)GetOleColorFromColor(value);
				}
			}
		}

		/// <summary>
		/// Enum values from the MSForms interop assembly pass through unconverted.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-502)]
		public virtual MSForms.fmBackStyle BackStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BackStyle), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BackStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BackStyle), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BackStyle = value;
			}
		}

		/// <summary>
		/// Same integer color format as BackColor, but this property is not a Control override: it
		/// has no base value to fall back on and throws when ocx is null.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-503), Bindable(BindableSupport.Yes), ComAliasName("System.Int32")]
		public virtual Color BorderColor
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BorderColor), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Unsigned reinterpretation as in BackColor keeps high-bit system colors valid.
				return GetColorFromOleColor((uint)ocx.BorderColor);
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BorderColor), AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Any Color, including named system colors, is encoded into the OLE integer before
				// being written.
				ocx.BorderColor = (int)GetOleColorFromColor(value);
			}
		}

		/// <summary>
		/// Pass-through of an MSForms enum; no mapping to the WinForms BorderStyle type is done.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-504)]
		public virtual MSForms.fmBorderStyle BorderStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BorderStyle), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BorderStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BorderStyle), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BorderStyle = value;
			}
		}

		/// <summary>
		/// Browsable(false) hides this from the property grid, so it can only be set from code.
		/// </summary>
		[Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(20)]
		public virtual bool BordersSuppress
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BordersSuppress), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BordersSuppress;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(BordersSuppress), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.BordersSuppress = value;
			}
		}

		/// <summary>
		/// Read-only: there is no setter, so assigning it does not compile. It reports the COM
		/// control's own answer; Paste below does not consult it.
		/// </summary>
		[DispId(25), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CanPaste
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CanPaste), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CanPaste;
			}
		}

		/// <summary>
		/// Read and written as an int with no range check on this side; out-of-range values are
		/// left to the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(212)]
		public virtual int CurLine
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurLine), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurLine;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurLine), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.CurLine = value;
			}
		}

		/// <summary>
		/// Read-only integer from the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(210)]
		public virtual int CurTargetX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurTargetX), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurTargetX;
			}
		}

		/// <summary>
		/// Read-only and hidden from the property grid.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(221)]
		public virtual int CurTargetY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurTargetY), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurTargetY;
			}
		}

		/// <summary>
		/// Read-write pass-through; no coordinate conversion is applied here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(208)]
		public virtual int CurX
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurX), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurX;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurX), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.CurX = value;
			}
		}

		/// <summary>
		/// Like CurX but hidden from the property grid.
		/// </summary>
		[DispId(209), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CurY
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurY), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CurY;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CurY), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.CurY = value;
			}
		}

		/// <summary>
		/// Hidden from the grid; takes an MSForms enum value directly.
		/// </summary>
		[Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(305)]
		public virtual MSForms.fmDropButtonStyle DropButtonStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(DropButtonStyle), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DropButtonStyle;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(DropButtonStyle), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.DropButtonStyle = value;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-544)]
		public virtual bool EnterKeyBehavior
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(EnterKeyBehavior), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnterKeyBehavior;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(EnterKeyBehavior), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnterKeyBehavior = value;
			}
		}

		/// <summary>
		/// Overrides Control.Enabled, with the same base-first, fall-back pattern as BackColor but
		/// no conversion needed.
		/// </summary>
		[Browsable(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-514)]
		public override bool Enabled
		{
			get
			{
				// Example: before the control exists, setting Enabled to false stores false on the
				// base and skips ocx; reading it then returns base.Enabled, which is false.
				if (ocx != null && base.PropsValid())
				{
					return ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// Writing the base first keeps the WinForms enabled state in step even when the
				// COM object is absent.
				base.Enabled = value;
				if (ocx != null)
				{
					ocx.Enabled = value;
				}
			}
		}

		/// <summary>
		/// Write-only: there is no getter, so the property can be assigned but not read. The font
		/// goes through the same conversion as Font before being handed to the COM side.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(2147483135), ComAliasName("Microsoft.Vbe.Interop.Forms.NewFont"), Browsable(false)]
		public virtual Font _Font_Reserved
		{
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("_Font_Reserved", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// GetIFontFromFont produces an OLE font object, which is cast to the interop
				// NewFont type the interface expects.
				ocx._Font_Reserved = (MSForms.NewFont)GetIFontFromFont(value);
			}
		}

		/// <summary>
		/// Overrides Control.Font with the base-first, fall-back pattern; the COM value is an OLE
		/// font rather than a System.Drawing.Font.
		/// </summary>
		[Browsable(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("Microsoft.Vbe.Interop.Forms.NewFont"), Bindable(BindableSupport.Yes), DispId(-512)]
		public override Font Font
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					// GetFontFromIFont builds a System.Drawing.Font from the OLE font each time
					// the property is read.
					return GetFontFromIFont(ocx.Font);
				}
				return base.Font;
			}
			set
			{
				// Stored on the base first so the font is kept while ocx is null.
				base.Font = value;
				if (ocx != null)
				{
					ocx.Font = (MSForms.NewFont)GetIFontFromFont(value);
				}
			}
		}

		/// <summary>
		/// The individual font attributes go straight to the COM control and throw when ocx is
		/// null, unlike Font, which has a base fallback.
		/// </summary>
		[DispId(3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual bool FontBold
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontBold), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontBold;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontBold), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontBold = value;
			}
		}

		/// <summary>
		/// Same pattern as FontBold.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(4), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual bool FontItalic
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontItalic), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontItalic;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontItalic), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontItalic = value;
			}
		}

		/// <summary>
		/// String pass-through; no check that the name exists on this machine is made here.
		/// </summary>
		[DispId(1), Browsable(false), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string FontName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontName), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontName;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontName), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontName = value;
			}
		}

		/// <summary>
		/// Exposed as decimal and handed to the COM property unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(2), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual decimal FontSize
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontSize), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontSize;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontSize), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontSize = value;
			}
		}

		/// <summary>
		/// Same pattern as FontBold.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), Bindable(BindableSupport.Yes), DispId(6)]
		public virtual bool FontStrikethru
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontStrikethru), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontStrikethru;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontStrikethru), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontStrikethru = value;
			}
		}

		/// <summary>
		/// Same pattern as FontBold.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(5), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual bool FontUnderline
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontUnderline), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontUnderline;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontUnderline), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontUnderline = value;
			}
		}

		/// <summary>
		/// A short integer weight handed straight to the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(7), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual short FontWeight
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontWeight), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FontWeight;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(FontWeight), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FontWeight = value;
			}
		}

		/// <summary>
		/// Overrides Control.ForeColor with exactly the conversions and fallback used by BackColor.
		/// </summary>
		[Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.Int32"), Browsable(true), DispId(-513)]
		public override Color ForeColor
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					// Unsigned reinterpretation before conversion, as in BackColor.
					return GetColorFromOleColor((uint)ocx.ForeColor);
				}
				return base.ForeColor;
			}
			set
			{
				// Base value first, then the COM value when there is one.
				base.ForeColor = value;
				if (ocx != null)
				{
					ocx.ForeColor = (int)GetOleColorFromColor(value);
				}
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[DispId(207), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes)]
		public virtual bool HideSelection
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(HideSelection), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.HideSelection;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(HideSelection), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.HideSelection = value;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[DispId(604), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool IntegralHeight
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(IntegralHeight), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IntegralHeight;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(IntegralHeight), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.IntegralHeight = value;
			}
		}

		/// <summary>
		/// Read-only count from the COM control.
		/// </summary>
		[DispId(214), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int LineCount
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(LineCount), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LineCount;
			}
		}

		/// <summary>
		/// Boolean pass-through; it is separate from Enabled and has no base-control counterpart.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(10)]
		public virtual bool Locked
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Locked), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Locked;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Locked), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Locked = value;
			}
		}

		/// <summary>
		/// No range check here; zero, negative or large values go to the COM control as given.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-533)]
		public virtual int MaxLength
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MaxLength), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MaxLength;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MaxLength), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MaxLength = value;
			}
		}

		/// <summary>
		/// Image on the .NET side, OLE picture on the COM side; both accessors convert with AxHost
		/// helpers.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-522), Bindable(BindableSupport.Yes), ComAliasName("stdole.StdPicture")]
		public virtual Image MouseIcon
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MouseIcon), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// GetPictureFromIPicture builds an Image from the OLE picture on each read.
				return GetPictureFromIPicture(ocx.MouseIcon);
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MouseIcon), AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The converted OLE picture is cast to StdPicture, the type the interface
				// declares.
				ocx.MouseIcon = (stdole.StdPicture)GetIPictureFromPicture(value);
			}
		}

		/// <summary>
		/// MSForms enum pass-through, independent of Control.Cursor.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-521)]
		public virtual MSForms.fmMousePointer MousePointer
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MousePointer), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MousePointer;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MousePointer), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MousePointer = value;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-537), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool MultiLine
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MultiLine), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MultiLine;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(MultiLine), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MultiLine = value;
			}
		}

		/// <summary>
		/// Typed as string rather than char, so the value is passed as text; its length is not
		/// checked here.
		/// </summary>
		[DispId(-534), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string PasswordChar
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(PasswordChar), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.PasswordChar;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(PasswordChar), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.PasswordChar = value;
			}
		}

		/// <summary>
		/// MSForms enum pass-through.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-535), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSForms.fmScrollBars ScrollBars
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ScrollBars), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScrollBars;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ScrollBars), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ScrollBars = value;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(220), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool SelectionMargin
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelectionMargin), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SelectionMargin;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelectionMargin), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SelectionMargin = value;
			}
		}

		/// <summary>
		/// Selection values are plain ints with no range checks on this side; SelStart, SelLength
		/// and SelText each go straight to the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-548)]
		public virtual int SelLength
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelLength), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SelLength;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelLength), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SelLength = value;
			}
		}

		/// <summary>
		/// Read-write position passed through unchanged.
		/// </summary>
		[DispId(-547), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int SelStart
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelStart), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SelStart;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelStart), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SelStart = value;
			}
		}

		/// <summary>
		/// Reading returns the COM control's selected text; writing hands the string to the
		/// control, which decides how it replaces the selection.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-546)]
		public virtual string SelText
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelText), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SelText;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SelText), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SelText = value;
			}
		}

		/// <summary>
		/// Hidden from the grid; MSForms enum pass-through.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(304), Bindable(BindableSupport.Yes), Browsable(false)]
		public virtual MSForms.fmShowDropButtonWhen ShowDropButtonWhen
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ShowDropButtonWhen), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ShowDropButtonWhen;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ShowDropButtonWhen), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ShowDropButtonWhen = value;
			}
		}

		/// <summary>
		/// MSForms enum pass-through.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(12), Bindable(BindableSupport.Yes)]
		public virtual MSForms.fmSpecialEffect SpecialEffect
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SpecialEffect), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SpecialEffect;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(SpecialEffect), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SpecialEffect = value;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[DispId(-545), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool TabKeyBehavior
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(TabKeyBehavior), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TabKeyBehavior;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(TabKeyBehavior), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TabKeyBehavior = value;
			}
		}

		/// <summary>
		/// Overrides Control.Text, with the base-first, fall-back pattern used by Enabled.
		/// </summary>
		[Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(true), DispId(-517)]
		public override string Text
		{
			get
			{
				if (ocx != null && base.PropsValid())
				{
					// Once properties are valid, the text comes from the COM control, so edits
					// made in the control are seen here without a separate sync.
					return ocx.Text;
				}
				return base.Text;
			}
			set
			{
				// The base keeps the last text set from .NET, which is what the getter returns
				// while ocx is null or properties are not valid.
				base.Text = value;
				if (ocx != null)
				{
					ocx.Text = value;
				}
			}
		}

		/// <summary>
		/// MSForms enum pass-through.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(10004)]
		public virtual MSForms.fmTextAlign TextAlign
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(TextAlign), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TextAlign;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(TextAlign), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TextAlign = value;
			}
		}

		/// <summary>
		/// Read-only length from the COM control; it is not computed from the Text property.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(216), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int TextLength
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(TextLength), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TextLength;
			}
		}

		/// <summary>
		/// Read-only and hidden from the property grid.
		/// </summary>
		[DispId(-524), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public virtual bool Valid
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Valid), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Valid;
			}
		}

		/// <summary>
		/// Boolean pass-through.
		/// </summary>
		[DispId(-536), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool WordWrap
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(WordWrap), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.WordWrap;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(WordWrap), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.WordWrap = value;
			}
		}

		/// <summary>
		/// The Ctl prefix keeps this separate from the inherited Control.ImeMode; it reads and
		/// writes the COM IMEMode property.
		/// </summary>
		[DispId(-542), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSForms.fmIMEMode CtlIMEMode
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlIMEMode), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.IMEMode;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlIMEMode), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.IMEMode = value;
			}
		}

		/// <summary>
		/// MSForms enum pass-through.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(224), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSForms.fmEnterFieldBehavior EnterFieldBehavior
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(EnterFieldBehavior), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.EnterFieldBehavior;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(EnterFieldBehavior), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.EnterFieldBehavior = value;
			}
		}

		/// <summary>
		/// MSForms enum pass-through.
		/// </summary>
		[DispId(225), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MSForms.fmDragBehavior DragBehavior
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(DragBehavior), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DragBehavior;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(DragBehavior), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.DragBehavior = value;
			}
		}

		/// <summary>
		/// Read-only and hidden from the property grid.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-540)]
		public virtual MSForms.fmDisplayStyle DisplayStyle
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(DisplayStyle), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.DisplayStyle;
			}
		}

		/// <summary>
		/// Boolean pass-through to the COM Cancel property.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-2147418056)]
		public virtual bool Cancel
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Cancel), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Cancel;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Cancel), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Cancel = value;
			}
		}

		/// <summary>
		/// String pass-through; the text is not parsed on this side.
		/// </summary>
		[Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385343)]
		public virtual string ControlSource
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ControlSource), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ControlSource;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ControlSource), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ControlSource = value;
			}
		}

		/// <summary>
		/// String pass-through, kept apart from any WinForms ToolTip component.
		/// </summary>
		[DispId(-2147418043), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string ControlTipText
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ControlTipText), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ControlTipText;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(ControlTipText), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ControlTipText = value;
			}
		}

		/// <summary>
		/// Boolean pass-through to the COM Default property.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147418057), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool Default
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Default), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Default;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Default), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Default = value;
			}
		}

		/// <summary>
		/// A float on the COM interface, separate from the int Control.Height; changing one does
		/// not update the other in this code.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147418106), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual float CtlHeight
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlHeight), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Height;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlHeight), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Height = value;
			}
		}

		/// <summary>
		/// Integer pass-through.
		/// </summary>
		[DispId(-2147418062), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int HelpContextID
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(HelpContextID), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.HelpContextID;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(HelpContextID), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.HelpContextID = value;
			}
		}

		/// <summary>
		/// Read-write and hidden from the property grid.
		/// </summary>
		[DispId(-2147385341), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public virtual bool InSelection
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(InSelection), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.InSelection;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(InSelection), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.InSelection = value;
			}
		}

		/// <summary>
		/// Read-only MSForms enum.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385340)]
		public virtual MSForms.fmLayoutEffect LayoutEffect
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(LayoutEffect), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.LayoutEffect;
			}
		}

		/// <summary>
		/// Float position from the COM control, independent of Control.Left.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(-2147418109)]
		public virtual float CtlLeft
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlLeft), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Left;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlLeft), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Left = value;
			}
		}

		/// <summary>
		/// Reads and writes the COM Name, leaving the WinForms Control.Name untouched.
		/// </summary>
		[DispId(-2147418112), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CtlName
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlName), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Name;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlName), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Name = value;
			}
		}

		/// <summary>
		/// The four Old* properties are read-only floats taken straight from the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385339)]
		public virtual float OldHeight
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(OldHeight), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OldHeight;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385338)]
		public virtual float OldLeft
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(OldLeft), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OldLeft;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385337)]
		public virtual float OldTop
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(OldTop), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OldTop;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147385336)]
		public virtual float OldWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(OldWidth), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.OldWidth;
			}
		}

		/// <summary>
		/// Returns the COM control's own object as an untyped reference, for late-bound access to
		/// members this class does not wrap.
		/// </summary>
		[DispId(-802), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual object Object
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(Object), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Object;
			}
		}

		/// <summary>
		/// Read-only COM parent, kept apart from the WinForms Control.Parent.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-2147418104)]
		public virtual object CtlParent
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlParent), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Parent;
			}
		}

		/// <summary>
		/// String pass-through.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147385330), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string RowSource
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(RowSource), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RowSource;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(RowSource), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RowSource = value;
			}
		}

		/// <summary>
		/// Short integer pass-through; no check of its value is made here.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147385329), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short RowSourceType
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(RowSourceType), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RowSourceType;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(RowSourceType), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RowSourceType = value;
			}
		}

		/// <summary>
		/// Short index on the COM side, separate from the int Control.TabIndex.
		/// </summary>
		[DispId(-2147418097), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short CtlTabIndex
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTabIndex), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TabIndex;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTabIndex), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TabIndex = value;
			}
		}

		/// <summary>
		/// Separate from Control.TabStop; setting one does not change the other in this code.
		/// </summary>
		[DispId(-2147418098), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CtlTabStop
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTabStop), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.TabStop;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTabStop), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.TabStop = value;
			}
		}

		/// <summary>
		/// A string on the COM side, while Control.Tag holds an object; the two are stored
		/// independently.
		/// </summary>
		[DispId(-2147418101), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CtlTag
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTag), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Tag;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTag), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Tag = value;
			}
		}

		/// <summary>
		/// Float position from the COM control, independent of Control.Top.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147418108), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual float CtlTop
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTop), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Top;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlTop), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Top = value;
			}
		}

		/// <summary>
		/// Separate from Control.Visible; reads and writes only the COM property.
		/// </summary>
		[Bindable(BindableSupport.Yes), DispId(-2147418105), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CtlVisible
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlVisible), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Visible;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlVisible), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Visible = value;
			}
		}

		/// <summary>
		/// Float width from the COM control, independent of Control.Width.
		/// </summary>
		[DispId(-2147418107), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual float CtlWidth
		{
			get
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlWidth), AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Width;
			}
			set
			{
				if (ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException(nameof(CtlWidth), AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Width = value;
			}
		}

		/// <summary>
		/// Events named like Control's mouse and key events get an Event suffix so they do not hide
		/// the inherited ones. Synchronized accessors lock on this instance, so handlers added or
		/// removed from two threads at once are not lost.
		/// </summary>
		public event RefEvents_MouseUpEventHandler MouseUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				// Delegate combination builds a new invocation list; adding the same handler twice
				// makes it run twice.
				mouseUpEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Removing a handler that was never added leaves the list unchanged.
				mouseUpEvent -= value;
			}
		}

		/// <summary>
		/// Same accessor pattern as MouseUpEvent.
		/// </summary>
		public event RefEvents_MouseMoveEventHandler MouseMoveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				mouseMoveEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				mouseMoveEvent -= value;
			}
		}

		/// <summary>
		/// Same accessor pattern as MouseUpEvent.
		/// </summary>
		public event RefEvents_MouseDownEventHandler MouseDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				mouseDownEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				mouseDownEvent -= value;
			}
		}

		/// <summary>
		/// Same accessor pattern as MouseUpEvent.
		/// </summary>
		public event RefEvents_KeyUpEventHandler KeyUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				keyUpEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				keyUpEvent -= value;
			}
		}

		/// <summary>
		/// Same accessor pattern as MouseUpEvent.
		/// </summary>
		public event RefEvents_KeyPressEventHandler KeyPressEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				keyPressEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				keyPressEvent -= value;
			}
		}

		/// <summary>
		/// Same accessor pattern as MouseUpEvent.
		/// </summary>
		public event RefEvents_KeyDownEventHandler KeyDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				keyDownEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				keyDownEvent -= value;
			}
		}

		/// <summary>
		/// This name does not collide with any Control event, so it carries no suffix.
		/// </summary>
		public event RefEvents_ErrorEventHandler Error
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				errorEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				errorEvent -= value;
			}
		}

		/// <summary>
		/// Handlers receive a plain EventArgs; see RaiseOnDropButtonClick.
		/// </summary>
		public event EventHandler DropButtonClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				dropButtonClickEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				dropButtonClickEvent -= value;
			}
		}

		/// <summary>
		/// Separate from Control.DoubleClick; it uses its own event-argument type.
		/// </summary>
		public event RefEvents_DblClickEventHandler DblClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				dblClickEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				dblClickEvent -= value;
			}
		}

		/// <summary>
		/// Handlers receive a plain EventArgs.
		/// </summary>
		public event EventHandler Change
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				changeEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				changeEvent -= value;
			}
		}

		/// <summary>
		/// Same synchronized accessor pattern as the other events.
		/// </summary>
		public event RefEvents_BeforeDropOrPasteEventHandler BeforeDropOrPaste
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				beforeDropOrPasteEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				beforeDropOrPasteEvent -= value;
			}
		}

		/// <summary>
		/// Same synchronized accessor pattern as the other events.
		/// </summary>
		public event RefEvents_BeforeDragOverEventHandler BeforeDragOver
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				beforeDragOverEvent += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				beforeDragOverEvent -= value;
			}
		}

		/// <summary>
		/// Hands the class ID to AxHost, which creates the COM object of that class and later calls
		/// AttachInterfaces and CreateSink; until then ocx is null.
		/// </summary>
		public AxRefEdit()
			: base("00024512-0000-0000-c000-000000000046")
		{
		}

		/// <summary>
		/// This and the methods that follow share one shape: throw InvalidActiveXStateException
		/// with MethodInvoke when ocx is null, otherwise forward the arguments unchanged.
		/// </summary>
		public virtual void _ZOrder(MSForms.fmZOrder zPosition)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_ZOrder", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._ZOrder(zPosition);
		}

		/// <summary>
		/// Takes four ints, unlike CtlMove, which takes optional objects.
		/// </summary>
		public virtual void _Move(int left, int top, int width, int height)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_Move", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._Move(left, top, width, height);
		}

		/// <summary>
		/// Returns the COM control's result directly.
		/// </summary>
		public virtual int _GetID()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetID", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx._GetID();
		}

		/// <summary>
		/// The window handle comes back as an int, not an IntPtr.
		/// </summary>
		public virtual int _GethWnd()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GethWnd", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx._GethWnd();
		}

		/// <summary>
		/// Forwards to the COM SetFocus; it does not call Control.Focus.
		/// </summary>
		public virtual void SetFocus()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("SetFocus", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.SetFocus();
		}

		/// <summary>
		/// Named CtlSelect so it does not clash with Control.Select; it calls the COM Select with
		/// the given flag.
		/// </summary>
		public virtual void CtlSelect(bool selectInGroup)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CtlSelect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Select(selectInGroup);
		}

		/// <summary>
		/// The Optional attribute lets callers omit the argument; whatever object arrives is passed
		/// to the COM ZOrder unchanged.
		/// </summary>
		public virtual void ZOrder([Optional] object zPosition)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException(nameof(ZOrder), AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ZOrder(zPosition);
		}

		/// <summary>
		/// All five arguments are optional objects, so callers may leave any of them out; they are
		/// forwarded in the same order.
		/// </summary>
		public virtual void CtlMove([Optional] object left, [Optional] object top, [Optional] object width, [Optional] object height, [Optional] object layout)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException(nameof(CtlMove), AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Move(left, top, width, height, layout);
		}

		/// <summary>
		/// The out value is filled by the COM call; if ocx is null the exception is thrown before
		/// width is assigned.
		/// </summary>
		public virtual void _GetWidth(out int width)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetWidth(out width);
		}

		/// <summary>
		/// Integer forwarded unchanged.
		/// </summary>
		public virtual void _SetWidth(int width)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_SetWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._SetWidth(width);
		}

		/// <summary>
		/// Exposes the COM BoundValue property as a method, since this class defines no property of
		/// that name.
		/// </summary>
		public virtual object get_BoundValue()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("get_BoundValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.BoundValue;
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetTop(out int top)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetTop(out top);
		}

		/// <summary>
		/// Integer forwarded unchanged.
		/// </summary>
		public virtual void _SetTop(int top)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_SetTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._SetTop(top);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetOldWidth(out int oldWidth)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetOldWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetOldWidth(out oldWidth);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetOldTop(out int oldTop)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetOldTop", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetOldTop(out oldTop);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetOldLeft(out int oldLeft)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetOldLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetOldLeft(out oldLeft);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetOldHeight(out int oldHeight)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetOldHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetOldHeight(out oldHeight);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetLeft(out int left)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetLeft(out left);
		}

		/// <summary>
		/// Integer forwarded unchanged.
		/// </summary>
		public virtual void _SetLeft(int left)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_SetLeft", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._SetLeft(left);
		}

		/// <summary>
		/// Out parameter filled by the COM call.
		/// </summary>
		public virtual void _GetHeight(out int height)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_GetHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._GetHeight(out height);
		}

		/// <summary>
		/// Integer forwarded unchanged.
		/// </summary>
		public virtual void _SetHeight(int height)
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("_SetHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx._SetHeight(height);
		}

		/// <summary>
		/// Calls the COM Paste directly, without first checking CanPaste.
		/// </summary>
		public virtual void Paste()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Paste", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Paste();
		}

		/// <summary>
		/// Forwards to the COM Cut.
		/// </summary>
		public virtual void Cut()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Cut", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Cut();
		}

		/// <summary>
		/// Forwards to the COM Copy.
		/// </summary>
		public virtual void Copy()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Copy", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Copy();
		}

		/// <summary>
		/// Exposes the COM Value property as a method returning an untyped object.
		/// </summary>
		public virtual object get_Value()
		{
			if (ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("get_Value", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Value;
		}

		/// <summary>
		/// Called by AxHost to attach an event sink. It relies on ocx being set already; any
		/// exception is caught and discarded, which leaves the control without event delivery.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				// The sink gets a reference to this control so it can reach the internal Raise
				// methods.
				eventMulticaster = new AxRefEditEventMulticaster(this);
				// Connects the sink to the COM control's RefEvents connection point. If this
				// throws, cookie keeps its old value, null on first use.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(RefEdit.RefEvents));
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Called by AxHost to stop event delivery. Any exception, including the
		/// NullReferenceException from a cookie that was never created, is caught and discarded.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Called by AxHost once the COM object exists; this is the only place ocx is assigned.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				// If the object does not support IRefDummy, the cast throws, the catch leaves ocx
				// null, and every wrapper except the five Control overrides keeps throwing
				// InvalidActiveXStateException.
				ocx = (RefEdit.IRefDummy)GetOcx();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly can raise the event. It passes the sender and
		/// arguments through unchanged.
		/// </summary>
		internal void RaiseOnMouseUpEvent(object sender, RefEvents_MouseUpEvent e)
		{
			// The null-conditional call reads the field once, so with no subscribers nothing
			// happens, and a handler removed between the check and the call cannot cause a
			// NullReferenceException.
			mouseUpEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnMouseMoveEvent(object sender, RefEvents_MouseMoveEvent e)
		{
			mouseMoveEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnMouseDownEvent(object sender, RefEvents_MouseDownEvent e)
		{
			mouseDownEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnKeyUpEvent(object sender, RefEvents_KeyUpEvent e)
		{
			keyUpEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnKeyPressEvent(object sender, RefEvents_KeyPressEvent e)
		{
			keyPressEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnKeyDownEvent(object sender, RefEvents_KeyDownEvent e)
		{
			keyDownEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern; the argument object is passed through as is.
		/// </summary>
		internal void RaiseOnError(object sender, RefEvents_ErrorEvent e)
		{
			errorEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Takes a plain EventArgs to match the EventHandler type of DropButtonClick.
		/// </summary>
		internal void RaiseOnDropButtonClick(object sender, EventArgs e)
		{
			dropButtonClickEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pattern as RaiseOnMouseUpEvent.
		/// </summary>
		internal void RaiseOnDblClick(object sender, RefEvents_DblClickEvent e)
		{
			dblClickEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Takes a plain EventArgs to match the EventHandler type of Change.
		/// </summary>
		internal void RaiseOnChange(object sender, EventArgs e)
		{
			changeEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Handlers receive the same argument object the caller passed, so changes a handler makes
		/// to it are visible to the caller afterward.
		/// </summary>
		internal void RaiseOnBeforeDropOrPaste(object sender, RefEvents_BeforeDropOrPasteEvent e)
		{
			beforeDropOrPasteEvent?.Invoke(sender, e);
		}

		/// <summary>
		/// Same pass-through as RaiseOnBeforeDropOrPaste, so the caller sees any changes handlers
		/// make to the argument object.
		/// </summary>
		internal void RaiseOnBeforeDragOver(object sender, RefEvents_BeforeDragOverEvent e)
		{
			beforeDragOverEvent?.Invoke(sender, e);
		}
	}
}
