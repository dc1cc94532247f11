/* Stand-in for wininet.dll under Mono: InternetGetConnectedState answers from the machine's network
   interfaces (true when an interface other than loopback is up and running with an address). */
#include <ifaddrs.h>
#include <net/if.h>
#include <stddef.h>

int InternetGetConnectedState(int description, int reserved)
{
	struct ifaddrs *list, *item;
	int connected = 0;
	if (getifaddrs(&list) != 0) return 0;
	for (item = list; item != NULL; item = item->ifa_next)
		if (item->ifa_addr != NULL && (item->ifa_flags & IFF_UP) && (item->ifa_flags & IFF_RUNNING) && !(item->ifa_flags & IFF_LOOPBACK))
			connected = 1;
	freeifaddrs(list);
	return connected;
}
