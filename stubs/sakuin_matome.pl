# Stand-in for sakuin_matome.pl, Pickup3's index re-processing (F_PickUp3SakuinMatomePerl):
# sakuin_matome.pl IN OUT -1|0. Reads sakuin.pl's output (索引文字列<TAB>読み<TAB>page) and merges
# the lines of the same item and reading into one, at the first one's place, their page numbers
# joined by "," ascending without repeats. With -1 a line whose item is empty counts as the line
# before's item. UTF-8 in and out.
my ($in, $out, $kuran) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
my ($last, @order, %pages);
while (<$i>) {
    s/\r?\n\z//;
    next if $_ eq '';
    my ($item, $yomi, $page) = split /\t/;
    $item = $last if $item eq '' && $kuran eq '-1' && defined $last;
    $last = $item;
    my $k = "$item\t$yomi";
    push @order, $k unless $pages{$k};
    $pages{$k}{$_} = 1 for split /,/, $page;
    $pages{$k} ||= {};
}
open my $o, '>', $out or die "$out: $!\n";
print $o "$_\t", join(',', sort { $a <=> $b } keys %{$pages{$_}}), "\n" for @order;
