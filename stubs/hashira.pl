# Stand-in for hashira.pl, Pickup3's running-head job (F_PickUp3HashiraPerl): hashira.pl IN OUT -1|0
# <C TTLn "柱文字列"> (n 1-8) sets the head of level n from that point on. For each page (from one
# <C POSI ...> tag to the next; text before the first one is a page of its own when not blank) it
# writes the heads in force at the page's end, level by level, as <C SAMn>柱文字列<C /SAMn> lines,
# after the page's POSI tag line when the third argument is -1. dojyo.pl can take the output. UTF-8.
my ($in, $out, $keep) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
my $t = do { local $/; <$i> };
open my $o, '>', $out or die "$out: $!\n";
my %h;
my ($pre, @rest) = split /(<C POSI[^>]*>)/, $t;
unshift @rest, '', $pre if $pre =~ /\S/;
while (my ($tag, $body) = splice @rest, 0, 2) {
    $h{$1} = $2 while $body =~ /<C TTL([1-8]) "([^"]*)">/g;
    print $o "$tag\n" if $tag ne '' && $keep eq '-1';
    print $o "<C SAM$_>$h{$_}<C /SAM$_>\n" for sort keys %h;
}
