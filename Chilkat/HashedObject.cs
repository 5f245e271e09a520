/*
 * Acts as a key whose identity is a stored integer. Equals compares that integer with any object's
 * GetHashCode, so HashedObject(7) equals any object hashing to 7.
 */
namespace Chilkat {
	internal class HashedObject {
		private int m_hashCode;
		public HashedObject (int hashCode)
		{
			m_hashCode = hashCode;
		}
		public override int GetHashCode ()
		{
			return m_hashCode;
		}
		public override bool Equals (object obj)
		{
			if (obj == null) {
				return false;
			}
			return ((m_hashCode == obj.GetHashCode()) ? true : false);
		}
	}
}
