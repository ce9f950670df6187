/*
 * Holds one named zoom setting: a rectangle given by X, Y, Width and Height, together with a zoom
 * region, a numeric id and an active flag. The setters reject a negative width, height or id,
 * while X and Y accept any value. Copies are made field by field through CopyFrom, which both the
 * copy constructor and Clone use. ToMRectangle passes only the rectangle part on to MRectangle.
 */
using System;
using MideNo;

namespace EasyRaster.WF
{
	public class Zoom
	{
		#region Fields 

		private int id;
    private int x;
    private int y;
    private int width;
    private int height;
		/// <summary>
		/// Defaults to ZoomRegion.All; the parameterless constructor keeps this and leaves id,
		/// position and size at 0.
		/// </summary>
		private ZoomRegion zoomRegion = ZoomRegion.All;
    private string name = string.Empty;
    private bool isActive = false;

		#endregion Fields

		#region Constructors

		public Zoom()
		{
		}

		public Zoom(ZoomRegion zoomRegion)
		{
			this.zoomRegion = zoomRegion;
		}

    public Zoom(Zoom toCopy)
    {
      CopyFrom(toCopy);
    }

		#endregion Constructors

		#region User Methods

    public Zoom Clone()
    {
      return new Zoom(this);
    }

    /// <summary>
    /// Reads the source's fields directly, so the setter checks are skipped; the copied values
    /// already passed those checks when they were set on the source.
    /// </summary>
    public void CopyFrom(Zoom toCopy)
    {
      if (toCopy == null)
        throw new ArgumentNullException("toCopy");

      this.zoomRegion = toCopy.zoomRegion;
      this.id = toCopy.id;
      this.name = toCopy.name;
      this.x = toCopy.x;
      this.y = toCopy.y;
      this.width = toCopy.width;
      this.height = toCopy.height;
      this.isActive = toCopy.isActive;
    }

		#endregion User Methods
	
		#region Public Properties

    public int X
    {
      get { return x; }
      set { x = value; }
    }

    public int Y
    {
      get { return y; }
      set { y = value; }
    }

    public int Width
    {
      get { return width; }
      set 
      {
        // Zero is allowed; only a negative width throws, and the same rule holds for Height.
        if (value < 0)
          throw new ArgumentException("Die Breite einer Zoom-Einstellung muss folgender Bedingung genügen: b ≥ 0", "Width");

        width = value; 
      }
    }
    
    public int Height
    {
      get { return height; }
      set 
      {
        if (value < 0)
          throw new ArgumentException("Die Höhe einer Zoom-Einstellung muss folgender Bedingung genügen: h ≥ 0", "Height");
        
        height = value; 
      }
    }

    public ZoomRegion ZoomRegion
		{
			get { return zoomRegion; }
			set { zoomRegion = value; }
		}

		/// <summary>
		/// Gets or sets the number of the object with this zoom
		/// </summary>
		public int Id
		{
			get { return id; }
			set 
			{  
				// Zero is a valid id; only negative values throw.
				if (value < 0)
					throw new ArgumentOutOfRangeException("Id", "Der Wert für eine Identifikations-Nummer muss folgender Bedingung genügen: id ≥ 0");

				id = value; 
			}
		}

		public string Name
		{
			get { return name; }
			set { name = value; }
		}

    public bool IsActive
    {
      get { return isActive; }
      set { isActive = value; }
    }

		#endregion Public Properties
	
    /// <summary>
    /// Only position and size go into the rectangle; region, id, name and active flag are left out.
    /// </summary>
    public MRectangle ToMRectangle()
    {
      return new MRectangle(x, y, width, height);
    }
	}
}
