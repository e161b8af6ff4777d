' Declares an empty class in the Mpu namespace; it has no members.
Namespace Mpu
Class CustomControl1

End Class
End Namespace
